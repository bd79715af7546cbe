Namespace UI.SCR
Partial Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは、Windows フォーム デザイナで必要です。
    '変更するには、Windows フォーム デザイナを使用してください。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CommunityServiceControl))
        Me.grp_Touroku = New System.Windows.Forms.GroupBox()
        Me.idt_KikanEnd = New CustomControl.CustomDateTime()
        Me.idt_KikanStart = New CustomControl.CustomDateTime()
        Me.inm_Tani = New CustomControl.CustomNumber()
        Me.ied_ServiceRyakusyo = New CustomControl.CustomTextBox()
        Me.ied_Code = New CustomControl.CustomTextBox()
        Me.icmb_Code = New CustomControl.CustomComboBox()
        Me.chk_Abbreviate = New System.Windows.Forms.CheckBox()
        Me.grp_Option = New System.Windows.Forms.GroupBox()
        Me.inm_Rate2 = New CustomControl.CustomNumber()
        Me.inm_Rate = New CustomControl.CustomNumber()
        Me.icmb_Kubun = New CustomControl.CustomComboBox()
        Me.icmb_Jyoken = New CustomControl.CustomComboBox()
        Me.lbl_Rate3 = New System.Windows.Forms.Label()
        Me.lbl_Rate4 = New System.Windows.Forms.Label()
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
        Me.grp_KijunTeiinChokaKetsujo = New System.Windows.Forms.GroupBox()
        Me.rdo_Choka = New System.Windows.Forms.RadioButton()
        Me.rdo_Ketsujo = New System.Windows.Forms.RadioButton()
        Me.rdo_Kijun = New System.Windows.Forms.RadioButton()
        Me.lbl_Teiin = New System.Windows.Forms.Label()
        Me.lbl_Rate2 = New System.Windows.Forms.Label()
        Me.lbl_Rate = New System.Windows.Forms.Label()
        Me.grp_Santei = New System.Windows.Forms.GroupBox()
        Me.icmb_Kikan = New CustomControl.CustomComboBox()
        Me.lbl_Kikan = New System.Windows.Forms.Label()
        Me.inm_Kaisu = New CustomControl.CustomNumber()
        Me.icmb_Tani = New CustomControl.CustomComboBox()
        Me.lbl_Seigen = New System.Windows.Forms.Label()
        Me.lbl_SanteiTani = New System.Windows.Forms.Label()
        Me.grp_Hihokensya = New System.Windows.Forms.GroupBox()
        Me.icn_Kyushochinyusyosya = New System.Windows.Forms.Panel()
        Me.rdo_KyushochiKagensan = New System.Windows.Forms.RadioButton()
        Me.rdo_KyushochiKihon = New System.Windows.Forms.RadioButton()
        Me.lbl_Taisyousya = New System.Windows.Forms.Label()
        Me.chk_Shien1 = New System.Windows.Forms.CheckBox()
        Me.chk_Shien2 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo1 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo2 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo3 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo4 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo5 = New System.Windows.Forms.CheckBox()
        Me.chk_Kyushochinyusyosya = New System.Windows.Forms.CheckBox()
        Me.lbl_Kigou = New System.Windows.Forms.Label()
        Me.lbl_ShuruiCode = New System.Windows.Forms.Label()
        Me.lbl_Ryakusyo = New System.Windows.Forms.Label()
        Me.lbl_NengetsuKikan = New System.Windows.Forms.Label()
        Me.lbl_Tanisu = New System.Windows.Forms.Label()
        Me.lbl_KomokuCode = New System.Windows.Forms.Label()
        Me.icmb_Kubun_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.icmb_Jyoken_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_Kikan_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.grp_Touroku.SuspendLayout()
        Me.grp_Option.SuspendLayout()
        Me.grp_TaisyoTaisyogai1.SuspendLayout()
        Me.grp_TaisyoTaisyogai2.SuspendLayout()
        Me.grp_KijunTeiinChokaKetsujo.SuspendLayout()
        Me.grp_Santei.SuspendLayout()
        Me.grp_Hihokensya.SuspendLayout()
        Me.icn_Kyushochinyusyosya.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Touroku
        '
        Me.grp_Touroku.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Touroku.Controls.Add(Me.idt_KikanEnd)
        Me.grp_Touroku.Controls.Add(Me.idt_KikanStart)
        Me.grp_Touroku.Controls.Add(Me.inm_Tani)
        Me.grp_Touroku.Controls.Add(Me.ied_ServiceRyakusyo)
        Me.grp_Touroku.Controls.Add(Me.ied_Code)
        Me.grp_Touroku.Controls.Add(Me.icmb_Code)
        Me.grp_Touroku.Controls.Add(Me.chk_Abbreviate)
        Me.grp_Touroku.Controls.Add(Me.grp_Option)
        Me.grp_Touroku.Controls.Add(Me.grp_Santei)
        Me.grp_Touroku.Controls.Add(Me.grp_Hihokensya)
        Me.grp_Touroku.Controls.Add(Me.lbl_Kigou)
        Me.grp_Touroku.Controls.Add(Me.lbl_ShuruiCode)
        Me.grp_Touroku.Controls.Add(Me.lbl_Ryakusyo)
        Me.grp_Touroku.Controls.Add(Me.lbl_NengetsuKikan)
        Me.grp_Touroku.Controls.Add(Me.lbl_Tanisu)
        Me.grp_Touroku.Controls.Add(Me.lbl_KomokuCode)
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
        Me.idt_KikanEnd.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.和暦年応当日
        Me.idt_KikanEnd.ComboColor = System.Drawing.Color.White
        Me.idt_KikanEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_KikanEnd.Format = CustomControl.CustomDateTime.FormatType.年月
        Me.idt_KikanEnd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_KikanEnd.InitialDate = "20150401"
        Me.idt_KikanEnd.Location = New System.Drawing.Point(328, 104)
        Me.idt_KikanEnd.Name = "idt_KikanEnd"
        Me.idt_KikanEnd.Size = New System.Drawing.Size(193, 21)
        Me.idt_KikanEnd.TabIndex = 16
        '
        'idt_KikanStart
        '
        Me.idt_KikanStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_KikanStart.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.和暦年応当日
        Me.idt_KikanStart.ComboColor = System.Drawing.Color.White
        Me.idt_KikanStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_KikanStart.Format = CustomControl.CustomDateTime.FormatType.年月
        Me.idt_KikanStart.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_KikanStart.InitialDate = "20060401"
        Me.idt_KikanStart.Location = New System.Drawing.Point(105, 104)
        Me.idt_KikanStart.Name = "idt_KikanStart"
        Me.idt_KikanStart.Size = New System.Drawing.Size(193, 21)
        Me.idt_KikanStart.TabIndex = 13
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
        'ied_ServiceRyakusyo
        '
        Me.ied_ServiceRyakusyo.AllowSpace = CustomControl.CustomTextBox.DataType.全て
        Me.ied_ServiceRyakusyo.Canhyphen = False
        Me.ied_ServiceRyakusyo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_ServiceRyakusyo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ServiceRyakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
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
        Me.ied_Code.AllowSpace = CustomControl.CustomTextBox.DataType.なし
        Me.ied_Code.Canhyphen = False
        Me.ied_Code.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Code.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Code.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_Code.Format = "A9^IOQ"
        Me.ied_Code.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_Code.Location = New System.Drawing.Point(105, 41)
        Me.ied_Code.MaxLength = 4
        Me.ied_Code.Name = "ied_Code"
        Me.ied_Code.Size = New System.Drawing.Size(36, 20)
        Me.ied_Code.TabIndex = 9
        '
        'icmb_Code
        '
        Me.icmb_Code.AllowSpace = CustomControl.CustomComboBox.DataType.範囲
        Me.icmb_Code.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Code.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Code.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Code.FormattingEnabled = True
        Me.icmb_Code.IntegralHeight = False
        Me.icmb_Code.Location = New System.Drawing.Point(105, 19)
        Me.icmb_Code.MaxDropDownItems = 20
        Me.icmb_Code.Name = "icmb_Code"
        Me.icmb_Code.Size = New System.Drawing.Size(250, 21)
        Me.icmb_Code.SubItems = CType(resources.GetObject("icmb_Code.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Code.TabIndex = 8
        '
        'chk_Abbreviate
        '
        Me.chk_Abbreviate.Enabled = False
        Me.chk_Abbreviate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Abbreviate.Location = New System.Drawing.Point(174, 85)
        Me.chk_Abbreviate.Name = "chk_Abbreviate"
        Me.chk_Abbreviate.Size = New System.Drawing.Size(100, 16)
        Me.chk_Abbreviate.TabIndex = 12
        Me.chk_Abbreviate.Text = "記載省略する"
        '
        'grp_Option
        '
        Me.grp_Option.Controls.Add(Me.inm_Rate2)
        Me.grp_Option.Controls.Add(Me.inm_Rate)
        Me.grp_Option.Controls.Add(Me.icmb_Kubun)
        Me.grp_Option.Controls.Add(Me.icmb_Jyoken)
        Me.grp_Option.Controls.Add(Me.lbl_Rate3)
        Me.grp_Option.Controls.Add(Me.lbl_Rate4)
        Me.grp_Option.Controls.Add(Me.lbl_TokusyuKubun)
        Me.grp_Option.Controls.Add(Me.lbl_Tekiyou)
        Me.grp_Option.Controls.Add(Me.lbl_Shikyugendogaku)
        Me.grp_Option.Controls.Add(Me.grp_TaisyoTaisyogai1)
        Me.grp_Option.Controls.Add(Me.lbl_ServiceNissu)
        Me.grp_Option.Controls.Add(Me.grp_TaisyoTaisyogai2)
        Me.grp_Option.Controls.Add(Me.grp_KijunTeiinChokaKetsujo)
        Me.grp_Option.Controls.Add(Me.lbl_Teiin)
        Me.grp_Option.Controls.Add(Me.lbl_Rate2)
        Me.grp_Option.Controls.Add(Me.lbl_Rate)
        Me.grp_Option.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Option.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Option.Location = New System.Drawing.Point(7, 305)
        Me.grp_Option.Name = "grp_Option"
        Me.grp_Option.Size = New System.Drawing.Size(580, 135)
        Me.grp_Option.TabIndex = 31
        Me.grp_Option.TabStop = False
        Me.grp_Option.Text = "その他"
        '
        'inm_Rate2
        '
        Me.inm_Rate2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Rate2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Rate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Rate2.ForeColor = System.Drawing.Color.Black
        Me.inm_Rate2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Rate2.IsHyouji = True
        Me.inm_Rate2.Location = New System.Drawing.Point(504, 57)
        Me.inm_Rate2.MaxLength = 3
        Me.inm_Rate2.Name = "inm_Rate2"
        Me.inm_Rate2.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Rate2.Size = New System.Drawing.Size(36, 20)
        Me.inm_Rate2.TabIndex = 34
        Me.inm_Rate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Rate2.UseNegativeColor = True
        Me.inm_Rate2.ValueSign = CustomControl.CustomNumber.DataType.正の値
        Me.inm_Rate2.Visible = False
        '
        'inm_Rate
        '
        Me.inm_Rate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Rate.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Rate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Rate.ForeColor = System.Drawing.Color.Black
        Me.inm_Rate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Rate.IsHyouji = True
        Me.inm_Rate.Location = New System.Drawing.Point(504, 35)
        Me.inm_Rate.MaxLength = 3
        Me.inm_Rate.Name = "inm_Rate"
        Me.inm_Rate.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Rate.Size = New System.Drawing.Size(36, 20)
        Me.inm_Rate.TabIndex = 33
        Me.inm_Rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.数値
        Me.inm_Rate.UseNegativeColor = True
        Me.inm_Rate.ValueSign = CustomControl.CustomNumber.DataType.正の値
        Me.inm_Rate.Visible = False
        '
        'icmb_Kubun
        '
        Me.icmb_Kubun.AllowSpace = CustomControl.CustomComboBox.DataType.範囲
        Me.icmb_Kubun.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Kubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Kubun.Enabled = False
        Me.icmb_Kubun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Kubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Kubun.FormattingEnabled = True
        Me.icmb_Kubun.IntegralHeight = False
        Me.icmb_Kubun.Location = New System.Drawing.Point(151, 36)
        Me.icmb_Kubun.Name = "icmb_Kubun"
        Me.icmb_Kubun.Size = New System.Drawing.Size(254, 21)
        Me.icmb_Kubun.SubItems = CType(resources.GetObject("icmb_Kubun.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Kubun.TabIndex = 32
        '
        'icmb_Jyoken
        '
        Me.icmb_Jyoken.AllowSpace = CustomControl.CustomComboBox.DataType.範囲
        Me.icmb_Jyoken.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Jyoken.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Jyoken.Enabled = False
        Me.icmb_Jyoken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Jyoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Jyoken.FormattingEnabled = True
        Me.icmb_Jyoken.IntegralHeight = False
        Me.icmb_Jyoken.Location = New System.Drawing.Point(151, 14)
        Me.icmb_Jyoken.Name = "icmb_Jyoken"
        Me.icmb_Jyoken.Size = New System.Drawing.Size(254, 21)
        Me.icmb_Jyoken.SubItems = CType(resources.GetObject("icmb_Jyoken.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Jyoken.TabIndex = 31
        '
        'lbl_Rate3
        '
        Me.lbl_Rate3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Rate3.Location = New System.Drawing.Point(540, 56)
        Me.lbl_Rate3.Name = "lbl_Rate3"
        Me.lbl_Rate3.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Rate3.TabIndex = 15
        Me.lbl_Rate3.Text = "％"
        Me.lbl_Rate3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Rate3.Visible = False
        '
        'lbl_Rate4
        '
        Me.lbl_Rate4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Rate4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Rate4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Rate4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Rate4.Location = New System.Drawing.Point(422, 57)
        Me.lbl_Rate4.Name = "lbl_Rate4"
        Me.lbl_Rate4.Size = New System.Drawing.Size(81, 21)
        Me.lbl_Rate4.TabIndex = 13
        Me.lbl_Rate4.Text = "減算率"
        Me.lbl_Rate4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Rate4.Visible = False
        '
        'lbl_TokusyuKubun
        '
        Me.lbl_TokusyuKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TokusyuKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TokusyuKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_TokusyuKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TokusyuKubun.Location = New System.Drawing.Point(10, 37)
        Me.lbl_TokusyuKubun.Name = "lbl_TokusyuKubun"
        Me.lbl_TokusyuKubun.Size = New System.Drawing.Size(140, 21)
        Me.lbl_TokusyuKubun.TabIndex = 2
        Me.lbl_TokusyuKubun.Text = "特殊設定区分"
        Me.lbl_TokusyuKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Tekiyou
        '
        Me.lbl_Tekiyou.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tekiyou.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tekiyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Tekiyou.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tekiyou.Location = New System.Drawing.Point(10, 16)
        Me.lbl_Tekiyou.Name = "lbl_Tekiyou"
        Me.lbl_Tekiyou.Size = New System.Drawing.Size(140, 21)
        Me.lbl_Tekiyou.TabIndex = 0
        Me.lbl_Tekiyou.Text = "摘要欄記載条件"
        Me.lbl_Tekiyou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Shikyugendogaku
        '
        Me.lbl_Shikyugendogaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Shikyugendogaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Shikyugendogaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Shikyugendogaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Shikyugendogaku.Location = New System.Drawing.Point(10, 79)
        Me.lbl_Shikyugendogaku.Name = "lbl_Shikyugendogaku"
        Me.lbl_Shikyugendogaku.Size = New System.Drawing.Size(140, 21)
        Me.lbl_Shikyugendogaku.TabIndex = 9
        Me.lbl_Shikyugendogaku.Text = "支給限度額対象区分"
        Me.lbl_Shikyugendogaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_TaisyoTaisyogai1
        '
        Me.grp_TaisyoTaisyogai1.Controls.Add(Me.rdo_Taisyogai1)
        Me.grp_TaisyoTaisyogai1.Controls.Add(Me.rdo_Taisyo1)
        Me.grp_TaisyoTaisyogai1.Location = New System.Drawing.Point(151, 53)
        Me.grp_TaisyoTaisyogai1.Name = "grp_TaisyoTaisyogai1"
        Me.grp_TaisyoTaisyogai1.Size = New System.Drawing.Size(141, 26)
        Me.grp_TaisyoTaisyogai1.TabIndex = 35
        Me.grp_TaisyoTaisyogai1.TabStop = False
        '
        'rdo_Taisyogai1
        '
        Me.rdo_Taisyogai1.BackColor = System.Drawing.Color.White
        Me.rdo_Taisyogai1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Taisyogai1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_Taisyogai1.Location = New System.Drawing.Point(56, 6)
        Me.rdo_Taisyogai1.Name = "rdo_Taisyogai1"
        Me.rdo_Taisyogai1.Size = New System.Drawing.Size(68, 18)
        Me.rdo_Taisyogai1.TabIndex = 35
        Me.rdo_Taisyogai1.Text = "対象外"
        Me.rdo_Taisyogai1.UseVisualStyleBackColor = False
        '
        'rdo_Taisyo1
        '
        Me.rdo_Taisyo1.BackColor = System.Drawing.Color.White
        Me.rdo_Taisyo1.Checked = True
        Me.rdo_Taisyo1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Taisyo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_Taisyo1.Location = New System.Drawing.Point(2, 6)
        Me.rdo_Taisyo1.Name = "rdo_Taisyo1"
        Me.rdo_Taisyo1.Size = New System.Drawing.Size(52, 18)
        Me.rdo_Taisyo1.TabIndex = 35
        Me.rdo_Taisyo1.TabStop = True
        Me.rdo_Taisyo1.Text = "対象"
        Me.rdo_Taisyo1.UseVisualStyleBackColor = False
        '
        'lbl_ServiceNissu
        '
        Me.lbl_ServiceNissu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceNissu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceNissu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ServiceNissu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceNissu.Location = New System.Drawing.Point(10, 58)
        Me.lbl_ServiceNissu.Name = "lbl_ServiceNissu"
        Me.lbl_ServiceNissu.Size = New System.Drawing.Size(140, 21)
        Me.lbl_ServiceNissu.TabIndex = 7
        Me.lbl_ServiceNissu.Text = "サービス実日数"
        Me.lbl_ServiceNissu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_TaisyoTaisyogai2
        '
        Me.grp_TaisyoTaisyogai2.Controls.Add(Me.rdo_Taisyo2)
        Me.grp_TaisyoTaisyogai2.Controls.Add(Me.rdo_Taisyogai2)
        Me.grp_TaisyoTaisyogai2.Location = New System.Drawing.Point(152, 75)
        Me.grp_TaisyoTaisyogai2.Name = "grp_TaisyoTaisyogai2"
        Me.grp_TaisyoTaisyogai2.Size = New System.Drawing.Size(141, 25)
        Me.grp_TaisyoTaisyogai2.TabIndex = 36
        Me.grp_TaisyoTaisyogai2.TabStop = False
        '
        'rdo_Taisyo2
        '
        Me.rdo_Taisyo2.BackColor = System.Drawing.Color.White
        Me.rdo_Taisyo2.Checked = True
        Me.rdo_Taisyo2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Taisyo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_Taisyo2.Location = New System.Drawing.Point(2, 6)
        Me.rdo_Taisyo2.Name = "rdo_Taisyo2"
        Me.rdo_Taisyo2.Size = New System.Drawing.Size(52, 18)
        Me.rdo_Taisyo2.TabIndex = 36
        Me.rdo_Taisyo2.TabStop = True
        Me.rdo_Taisyo2.Text = "対象"
        Me.rdo_Taisyo2.UseVisualStyleBackColor = False
        '
        'rdo_Taisyogai2
        '
        Me.rdo_Taisyogai2.BackColor = System.Drawing.Color.White
        Me.rdo_Taisyogai2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Taisyogai2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_Taisyogai2.Location = New System.Drawing.Point(56, 6)
        Me.rdo_Taisyogai2.Name = "rdo_Taisyogai2"
        Me.rdo_Taisyogai2.Size = New System.Drawing.Size(68, 18)
        Me.rdo_Taisyogai2.TabIndex = 36
        Me.rdo_Taisyogai2.Text = "対象外"
        Me.rdo_Taisyogai2.UseVisualStyleBackColor = False
        '
        'grp_KijunTeiinChokaKetsujo
        '
        Me.grp_KijunTeiinChokaKetsujo.Controls.Add(Me.rdo_Choka)
        Me.grp_KijunTeiinChokaKetsujo.Controls.Add(Me.rdo_Ketsujo)
        Me.grp_KijunTeiinChokaKetsujo.Controls.Add(Me.rdo_Kijun)
        Me.grp_KijunTeiinChokaKetsujo.Location = New System.Drawing.Point(152, 96)
        Me.grp_KijunTeiinChokaKetsujo.Name = "grp_KijunTeiinChokaKetsujo"
        Me.grp_KijunTeiinChokaKetsujo.Size = New System.Drawing.Size(231, 25)
        Me.grp_KijunTeiinChokaKetsujo.TabIndex = 37
        Me.grp_KijunTeiinChokaKetsujo.TabStop = False
        '
        'rdo_Choka
        '
        Me.rdo_Choka.BackColor = System.Drawing.Color.White
        Me.rdo_Choka.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Choka.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_Choka.Location = New System.Drawing.Point(56, 6)
        Me.rdo_Choka.Name = "rdo_Choka"
        Me.rdo_Choka.Size = New System.Drawing.Size(72, 18)
        Me.rdo_Choka.TabIndex = 37
        Me.rdo_Choka.Text = "定員超過"
        Me.rdo_Choka.UseVisualStyleBackColor = False
        '
        'rdo_Ketsujo
        '
        Me.rdo_Ketsujo.BackColor = System.Drawing.Color.White
        Me.rdo_Ketsujo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Ketsujo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_Ketsujo.Location = New System.Drawing.Point(139, 6)
        Me.rdo_Ketsujo.Name = "rdo_Ketsujo"
        Me.rdo_Ketsujo.Size = New System.Drawing.Size(72, 18)
        Me.rdo_Ketsujo.TabIndex = 37
        Me.rdo_Ketsujo.Text = "人員欠如"
        Me.rdo_Ketsujo.UseVisualStyleBackColor = False
        '
        'rdo_Kijun
        '
        Me.rdo_Kijun.BackColor = System.Drawing.Color.White
        Me.rdo_Kijun.Checked = True
        Me.rdo_Kijun.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Kijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_Kijun.Location = New System.Drawing.Point(2, 6)
        Me.rdo_Kijun.Name = "rdo_Kijun"
        Me.rdo_Kijun.Size = New System.Drawing.Size(52, 18)
        Me.rdo_Kijun.TabIndex = 37
        Me.rdo_Kijun.TabStop = True
        Me.rdo_Kijun.Text = "基準"
        Me.rdo_Kijun.UseVisualStyleBackColor = False
        '
        'lbl_Teiin
        '
        Me.lbl_Teiin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Teiin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Teiin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Teiin.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Teiin.Location = New System.Drawing.Point(10, 100)
        Me.lbl_Teiin.Name = "lbl_Teiin"
        Me.lbl_Teiin.Size = New System.Drawing.Size(140, 21)
        Me.lbl_Teiin.TabIndex = 11
        Me.lbl_Teiin.Text = "定員超過・人員欠如"
        Me.lbl_Teiin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Rate2
        '
        Me.lbl_Rate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Rate2.Location = New System.Drawing.Point(540, 36)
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
        Me.lbl_Rate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Rate.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Rate.Location = New System.Drawing.Point(422, 36)
        Me.lbl_Rate.Name = "lbl_Rate"
        Me.lbl_Rate.Size = New System.Drawing.Size(81, 21)
        Me.lbl_Rate.TabIndex = 4
        Me.lbl_Rate.Text = "加算割合"
        Me.lbl_Rate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Rate.Visible = False
        '
        'grp_Santei
        '
        Me.grp_Santei.Controls.Add(Me.icmb_Kikan)
        Me.grp_Santei.Controls.Add(Me.lbl_Kikan)
        Me.grp_Santei.Controls.Add(Me.inm_Kaisu)
        Me.grp_Santei.Controls.Add(Me.icmb_Tani)
        Me.grp_Santei.Controls.Add(Me.lbl_Seigen)
        Me.grp_Santei.Controls.Add(Me.lbl_SanteiTani)
        Me.grp_Santei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Santei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Santei.Location = New System.Drawing.Point(7, 234)
        Me.grp_Santei.Name = "grp_Santei"
        Me.grp_Santei.Size = New System.Drawing.Size(580, 65)
        Me.grp_Santei.TabIndex = 29
        Me.grp_Santei.TabStop = False
        Me.grp_Santei.Text = "算定"
        '
        'icmb_Kikan
        '
        Me.icmb_Kikan.AllowSpace = CustomControl.CustomComboBox.DataType.範囲
        Me.icmb_Kikan.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Kikan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Kikan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Kikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Kikan.FormattingEnabled = True
        Me.icmb_Kikan.IntegralHeight = False
        Me.icmb_Kikan.Location = New System.Drawing.Point(143, 39)
        Me.icmb_Kikan.Name = "icmb_Kikan"
        Me.icmb_Kikan.Size = New System.Drawing.Size(138, 21)
        Me.icmb_Kikan.SubItems = CType(resources.GetObject("icmb_Kikan.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Kikan.TabIndex = 32
        '
        'lbl_Kikan
        '
        Me.lbl_Kikan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kikan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kikan.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kikan.Image = Global.My.Resources.Resources.hatena
        Me.lbl_Kikan.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Kikan.Location = New System.Drawing.Point(10, 39)
        Me.lbl_Kikan.Name = "lbl_Kikan"
        Me.lbl_Kikan.Size = New System.Drawing.Size(132, 21)
        Me.lbl_Kikan.TabIndex = 31
        Me.lbl_Kikan.Text = "算定期間回数制限"
        Me.lbl_Kikan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_Kaisu
        '
        Me.inm_Kaisu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kaisu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kaisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kaisu.ForeColor = System.Drawing.Color.Black
        Me.inm_Kaisu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kaisu.IsHyouji = True
        Me.inm_Kaisu.Location = New System.Drawing.Point(434, 18)
        Me.inm_Kaisu.MaxLength = 2
        Me.inm_Kaisu.Name = "inm_Kaisu"
        Me.inm_Kaisu.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kaisu.Size = New System.Drawing.Size(24, 20)
        Me.inm_Kaisu.TabIndex = 30
        Me.inm_Kaisu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kaisu.ValueSign = CustomControl.CustomNumber.DataType.正の値
        '
        'icmb_Tani
        '
        Me.icmb_Tani.AllowSpace = CustomControl.CustomComboBox.DataType.範囲
        Me.icmb_Tani.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Tani.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Tani.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Tani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Tani.FormattingEnabled = True
        Me.icmb_Tani.IntegralHeight = False
        Me.icmb_Tani.Location = New System.Drawing.Point(143, 18)
        Me.icmb_Tani.Name = "icmb_Tani"
        Me.icmb_Tani.Size = New System.Drawing.Size(138, 21)
        Me.icmb_Tani.SubItems = CType(resources.GetObject("icmb_Tani.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Tani.TabIndex = 29
        '
        'lbl_Seigen
        '
        Me.lbl_Seigen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Seigen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Seigen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Seigen.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Seigen.Location = New System.Drawing.Point(318, 18)
        Me.lbl_Seigen.Name = "lbl_Seigen"
        Me.lbl_Seigen.Size = New System.Drawing.Size(115, 21)
        Me.lbl_Seigen.TabIndex = 2
        Me.lbl_Seigen.Text = "制限回数・日数"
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
        Me.lbl_SanteiTani.Size = New System.Drawing.Size(132, 21)
        Me.lbl_SanteiTani.TabIndex = 0
        Me.lbl_SanteiTani.Text = "算定単位"
        Me.lbl_SanteiTani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Hihokensya
        '
        Me.grp_Hihokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Hihokensya.Controls.Add(Me.icn_Kyushochinyusyosya)
        Me.grp_Hihokensya.Controls.Add(Me.lbl_Taisyousya)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Shien1)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Shien2)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo1)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo2)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo3)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo4)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo5)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kyushochinyusyosya)
        Me.grp_Hihokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Hihokensya.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Hihokensya.Location = New System.Drawing.Point(7, 132)
        Me.grp_Hihokensya.Name = "grp_Hihokensya"
        Me.grp_Hihokensya.Size = New System.Drawing.Size(580, 96)
        Me.grp_Hihokensya.TabIndex = 19
        Me.grp_Hihokensya.TabStop = False
        Me.grp_Hihokensya.Text = "対象者"
        '
        'icn_Kyushochinyusyosya
        '
        Me.icn_Kyushochinyusyosya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.icn_Kyushochinyusyosya.Controls.Add(Me.rdo_KyushochiKagensan)
        Me.icn_Kyushochinyusyosya.Controls.Add(Me.rdo_KyushochiKihon)
        Me.icn_Kyushochinyusyosya.Location = New System.Drawing.Point(139, 67)
        Me.icn_Kyushochinyusyosya.Name = "icn_Kyushochinyusyosya"
        Me.icn_Kyushochinyusyosya.Size = New System.Drawing.Size(300, 25)
        Me.icn_Kyushochinyusyosya.TabIndex = 21
        Me.icn_Kyushochinyusyosya.Visible = False
        '
        'rdo_KyushochiKagensan
        '
        Me.rdo_KyushochiKagensan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_KyushochiKagensan.Location = New System.Drawing.Point(130, 1)
        Me.rdo_KyushochiKagensan.Name = "rdo_KyushochiKagensan"
        Me.rdo_KyushochiKagensan.Size = New System.Drawing.Size(140, 20)
        Me.rdo_KyushochiKagensan.TabIndex = 28
        Me.rdo_KyushochiKagensan.Text = "加減算ｻｰﾋﾞｽｺｰﾄﾞ"
        '
        'rdo_KyushochiKihon
        '
        Me.rdo_KyushochiKihon.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_KyushochiKihon.Location = New System.Drawing.Point(3, 1)
        Me.rdo_KyushochiKihon.Name = "rdo_KyushochiKihon"
        Me.rdo_KyushochiKihon.Size = New System.Drawing.Size(120, 20)
        Me.rdo_KyushochiKihon.TabIndex = 27
        Me.rdo_KyushochiKihon.Text = "基本ｻｰﾋﾞｽｺｰﾄﾞ"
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
        Me.lbl_Taisyousya.TabIndex = 20
        Me.lbl_Taisyousya.Text = "対象者"
        Me.lbl_Taisyousya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Taisyousya.Visible = False
        '
        'chk_Shien1
        '
        Me.chk_Shien1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shien1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Shien1.ForeColor = System.Drawing.Color.Black
        Me.chk_Shien1.Location = New System.Drawing.Point(25, 24)
        Me.chk_Shien1.Name = "chk_Shien1"
        Me.chk_Shien1.Size = New System.Drawing.Size(70, 20)
        Me.chk_Shien1.TabIndex = 19
        Me.chk_Shien1.Text = "要支援1"
        Me.chk_Shien1.UseVisualStyleBackColor = False
        '
        'chk_Shien2
        '
        Me.chk_Shien2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shien2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Shien2.ForeColor = System.Drawing.Color.Black
        Me.chk_Shien2.Location = New System.Drawing.Point(105, 24)
        Me.chk_Shien2.Name = "chk_Shien2"
        Me.chk_Shien2.Size = New System.Drawing.Size(70, 20)
        Me.chk_Shien2.TabIndex = 20
        Me.chk_Shien2.Text = "要支援2"
        Me.chk_Shien2.UseVisualStyleBackColor = False
        '
        'chk_Kaigo1
        '
        Me.chk_Kaigo1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo1.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo1.Location = New System.Drawing.Point(25, 46)
        Me.chk_Kaigo1.Name = "chk_Kaigo1"
        Me.chk_Kaigo1.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo1.TabIndex = 21
        Me.chk_Kaigo1.Text = "要介護1"
        Me.chk_Kaigo1.UseVisualStyleBackColor = False
        '
        'chk_Kaigo2
        '
        Me.chk_Kaigo2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo2.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo2.Location = New System.Drawing.Point(105, 46)
        Me.chk_Kaigo2.Name = "chk_Kaigo2"
        Me.chk_Kaigo2.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo2.TabIndex = 22
        Me.chk_Kaigo2.Text = "要介護2"
        Me.chk_Kaigo2.UseVisualStyleBackColor = False
        '
        'chk_Kaigo3
        '
        Me.chk_Kaigo3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo3.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo3.Location = New System.Drawing.Point(185, 46)
        Me.chk_Kaigo3.Name = "chk_Kaigo3"
        Me.chk_Kaigo3.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo3.TabIndex = 23
        Me.chk_Kaigo3.Text = "要介護3"
        Me.chk_Kaigo3.UseVisualStyleBackColor = False
        '
        'chk_Kaigo4
        '
        Me.chk_Kaigo4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo4.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo4.Location = New System.Drawing.Point(265, 46)
        Me.chk_Kaigo4.Name = "chk_Kaigo4"
        Me.chk_Kaigo4.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo4.TabIndex = 24
        Me.chk_Kaigo4.Text = "要介護4"
        Me.chk_Kaigo4.UseVisualStyleBackColor = False
        '
        'chk_Kaigo5
        '
        Me.chk_Kaigo5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo5.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo5.Location = New System.Drawing.Point(345, 46)
        Me.chk_Kaigo5.Name = "chk_Kaigo5"
        Me.chk_Kaigo5.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo5.TabIndex = 25
        Me.chk_Kaigo5.Text = "要介護5"
        Me.chk_Kaigo5.UseVisualStyleBackColor = False
        '
        'chk_Kyushochinyusyosya
        '
        Me.chk_Kyushochinyusyosya.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kyushochinyusyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kyushochinyusyosya.ForeColor = System.Drawing.Color.Black
        Me.chk_Kyushochinyusyosya.Location = New System.Drawing.Point(25, 68)
        Me.chk_Kyushochinyusyosya.Name = "chk_Kyushochinyusyosya"
        Me.chk_Kyushochinyusyosya.Size = New System.Drawing.Size(112, 20)
        Me.chk_Kyushochinyusyosya.TabIndex = 26
        Me.chk_Kyushochinyusyosya.Text = "旧措置入所者"
        Me.chk_Kyushochinyusyosya.UseVisualStyleBackColor = False
        '
        'lbl_Kigou
        '
        Me.lbl_Kigou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kigou.Location = New System.Drawing.Point(301, 105)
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
        Me.lbl_ShuruiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ShuruiCode.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ShuruiCode.Location = New System.Drawing.Point(4, 20)
        Me.lbl_ShuruiCode.Name = "lbl_ShuruiCode"
        Me.lbl_ShuruiCode.Size = New System.Drawing.Size(100, 21)
        Me.lbl_ShuruiCode.TabIndex = 0
        Me.lbl_ShuruiCode.Text = "サービス種類"
        Me.lbl_ShuruiCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lbl_Ryakusyo.TabIndex = 5
        Me.lbl_Ryakusyo.Text = "サービス名称"
        Me.lbl_Ryakusyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lbl_NengetsuKikan.TabIndex = 10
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
        Me.lbl_Tanisu.TabIndex = 7
        Me.lbl_Tanisu.Text = "単位数"
        Me.lbl_Tanisu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lbl_KomokuCode.TabIndex = 3
        Me.lbl_KomokuCode.Text = "サービス項目"
        Me.lbl_KomokuCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_Kubun_Tip
        '
        Me.icmb_Kubun_Tip.AutoPopDelay = 5000
        Me.icmb_Kubun_Tip.InitialDelay = 100
        Me.icmb_Kubun_Tip.ReshowDelay = 100
        '
        'icmb_Jyoken_Tip
        '
        Me.icmb_Jyoken_Tip.AutoPopDelay = 5000
        Me.icmb_Jyoken_Tip.InitialDelay = 100
        Me.icmb_Jyoken_Tip.ReshowDelay = 100
        '
        'lbl_Kikan_Tip
        '
        Me.lbl_Kikan_Tip.AutoPopDelay = 5000
        Me.lbl_Kikan_Tip.InitialDelay = 100
        Me.lbl_Kikan_Tip.IsBalloon = True
        Me.lbl_Kikan_Tip.ReshowDelay = 100
        Me.lbl_Kikan_Tip.ToolTipTitle = "算定期間回数制限"
        '
        'CommunityServiceControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_Touroku)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Name = "CommunityServiceControl"
        Me.Size = New System.Drawing.Size(600, 500)
        Me.grp_Touroku.ResumeLayout(False)
        Me.grp_Touroku.PerformLayout()
        Me.grp_Option.ResumeLayout(False)
        Me.grp_Option.PerformLayout()
        Me.grp_TaisyoTaisyogai1.ResumeLayout(False)
        Me.grp_TaisyoTaisyogai2.ResumeLayout(False)
        Me.grp_KijunTeiinChokaKetsujo.ResumeLayout(False)
        Me.grp_Santei.ResumeLayout(False)
        Me.grp_Santei.PerformLayout()
        Me.grp_Hihokensya.ResumeLayout(False)
        Me.icn_Kyushochinyusyosya.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
