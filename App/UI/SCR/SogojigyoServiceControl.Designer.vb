Namespace UI.SCR
Partial Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SogojigyoServiceControl))
        Me.grp_Touroku = New System.Windows.Forms.GroupBox()
        Me.grp_Kyufuritsu = New System.Windows.Forms.GroupBox()
        Me.lbl_Riyousyafutangaku = New System.Windows.Forms.Label()
        Me.lbl_Kyufuritsu = New System.Windows.Forms.Label()
        Me.chk_Abbreviate = New System.Windows.Forms.CheckBox()
        Me.btn_DispMaster = New System.Windows.Forms.Button()
        Me.grp_Option = New System.Windows.Forms.GroupBox()
        Me.lbl_Rate2Per = New System.Windows.Forms.Label()
        Me.lbl_Rate2 = New System.Windows.Forms.Label()
        Me.lbl_TokusyuKubun = New System.Windows.Forms.Label()
        Me.lbl_Shikyugendogaku = New System.Windows.Forms.Label()
        Me.lbl_Rate = New System.Windows.Forms.Label()
        Me.lbl_RatePer = New System.Windows.Forms.Label()
        Me.grp_TaisyoTaisyogai2 = New System.Windows.Forms.GroupBox()
        Me.rdo_Taisyo2 = New System.Windows.Forms.RadioButton()
        Me.rdo_Taisyogai2 = New System.Windows.Forms.RadioButton()
        Me.grp_Santei = New System.Windows.Forms.GroupBox()
        Me.lbl_KaisuuLmtTrm = New System.Windows.Forms.Label()
        Me.lbl_Seigen = New System.Windows.Forms.Label()
        Me.lbl_SanteiTani = New System.Windows.Forms.Label()
        Me.grp_Hihokensya = New System.Windows.Forms.GroupBox()
        Me.chk_Kaigo1 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo2 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo3 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo4 = New System.Windows.Forms.CheckBox()
        Me.chk_Kaigo5 = New System.Windows.Forms.CheckBox()
        Me.lbl_Taisyousya = New System.Windows.Forms.Label()
        Me.chk_Jigyotaisyousya = New System.Windows.Forms.CheckBox()
        Me.chk_Shien1 = New System.Windows.Forms.CheckBox()
        Me.chk_Shien2 = New System.Windows.Forms.CheckBox()
        Me.lbl_Kigou = New System.Windows.Forms.Label()
        Me.lbl_ShuruiCode = New System.Windows.Forms.Label()
        Me.lbl_Ryakusyo = New System.Windows.Forms.Label()
        Me.lbl_NengetsuKikan = New System.Windows.Forms.Label()
        Me.lbl_Tanisu = New System.Windows.Forms.Label()
        Me.lbl_KomokuCode = New System.Windows.Forms.Label()
        Me.lbl_YoukaigoHints = New System.Windows.Forms.ToolTip(Me.components)
        Me.Ibl_Youkaigo = New System.Windows.Forms.Label()
        Me.idt_KikanEnd = New CustomControl.CustomDateTime()
        Me.idt_KikanStart = New CustomControl.CustomDateTime()
        Me.inm_Tani = New CustomControl.CustomNumber()
        Me.ied_ServiceRyakusyo = New CustomControl.CustomTextBox()
        Me.ied_Code = New CustomControl.CustomTextBox()
        Me.icmb_Code = New CustomControl.CustomComboBox()
        Me.inm_RiyosyaFtnGaku = New CustomControl.CustomNumber()
        Me.inm_Kyufuritsu = New CustomControl.CustomNumber()
        Me.inm_Rate2 = New CustomControl.CustomNumber()
        Me.inm_Rate = New CustomControl.CustomNumber()
        Me.icmb_Kubun = New CustomControl.CustomComboBox()
        Me.inm_Kaisu = New CustomControl.CustomNumber()
        Me.icmb_KaisuuLmtTrm = New CustomControl.CustomComboBox()
        Me.icmb_Tani = New CustomControl.CustomComboBox()
        Me.grp_Touroku.SuspendLayout()
        Me.grp_Kyufuritsu.SuspendLayout()
        Me.grp_Option.SuspendLayout()
        Me.grp_TaisyoTaisyogai2.SuspendLayout()
        Me.grp_Santei.SuspendLayout()
        Me.grp_Hihokensya.SuspendLayout()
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
        Me.grp_Touroku.Controls.Add(Me.grp_Kyufuritsu)
        Me.grp_Touroku.Controls.Add(Me.chk_Abbreviate)
        Me.grp_Touroku.Controls.Add(Me.btn_DispMaster)
        Me.grp_Touroku.Controls.Add(Me.grp_Option)
        Me.grp_Touroku.Controls.Add(Me.grp_Santei)
        Me.grp_Touroku.Controls.Add(Me.grp_Hihokensya)
        Me.grp_Touroku.Controls.Add(Me.lbl_Kigou)
        Me.grp_Touroku.Controls.Add(Me.lbl_ShuruiCode)
        Me.grp_Touroku.Controls.Add(Me.lbl_Ryakusyo)
        Me.grp_Touroku.Controls.Add(Me.lbl_NengetsuKikan)
        Me.grp_Touroku.Controls.Add(Me.lbl_Tanisu)
        Me.grp_Touroku.Controls.Add(Me.lbl_KomokuCode)
        Me.grp_Touroku.Enabled = False
        Me.grp_Touroku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.grp_Touroku.Location = New System.Drawing.Point(0, 0)
        Me.grp_Touroku.Name = "grp_Touroku"
        Me.grp_Touroku.Size = New System.Drawing.Size(600, 500)
        Me.grp_Touroku.TabIndex = 8
        Me.grp_Touroku.TabStop = False
        '
        'grp_Kyufuritsu
        '
        Me.grp_Kyufuritsu.Controls.Add(Me.inm_RiyosyaFtnGaku)
        Me.grp_Kyufuritsu.Controls.Add(Me.inm_Kyufuritsu)
        Me.grp_Kyufuritsu.Controls.Add(Me.lbl_Riyousyafutangaku)
        Me.grp_Kyufuritsu.Controls.Add(Me.lbl_Kyufuritsu)
        Me.grp_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Kyufuritsu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Kyufuritsu.Location = New System.Drawing.Point(7, 403)
        Me.grp_Kyufuritsu.Name = "grp_Kyufuritsu"
        Me.grp_Kyufuritsu.Size = New System.Drawing.Size(580, 69)
        Me.grp_Kyufuritsu.TabIndex = 28
        Me.grp_Kyufuritsu.TabStop = False
        Me.grp_Kyufuritsu.Text = "給付率・利用者負担額"
        '
        'lbl_Riyousyafutangaku
        '
        Me.lbl_Riyousyafutangaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Riyousyafutangaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Riyousyafutangaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Riyousyafutangaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Riyousyafutangaku.Location = New System.Drawing.Point(10, 37)
        Me.lbl_Riyousyafutangaku.Name = "lbl_Riyousyafutangaku"
        Me.lbl_Riyousyafutangaku.Size = New System.Drawing.Size(98, 21)
        Me.lbl_Riyousyafutangaku.TabIndex = 6
        Me.lbl_Riyousyafutangaku.Text = "利用者負担額"
        Me.lbl_Riyousyafutangaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kyufuritsu
        '
        Me.lbl_Kyufuritsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kyufuritsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kyufuritsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kyufuritsu.Location = New System.Drawing.Point(10, 16)
        Me.lbl_Kyufuritsu.Name = "lbl_Kyufuritsu"
        Me.lbl_Kyufuritsu.Size = New System.Drawing.Size(98, 21)
        Me.lbl_Kyufuritsu.TabIndex = 4
        Me.lbl_Kyufuritsu.Text = "給付率"
        Me.lbl_Kyufuritsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_Abbreviate
        '
        Me.chk_Abbreviate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Abbreviate.Location = New System.Drawing.Point(174, 85)
        Me.chk_Abbreviate.Name = "chk_Abbreviate"
        Me.chk_Abbreviate.Size = New System.Drawing.Size(100, 16)
        Me.chk_Abbreviate.TabIndex = 13
        Me.chk_Abbreviate.Text = "記載省略する"
        '
        'btn_DispMaster
        '
        Me.btn_DispMaster.BackColor = System.Drawing.SystemColors.Control
        Me.btn_DispMaster.Enabled = False
        Me.btn_DispMaster.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_DispMaster.Location = New System.Drawing.Point(363, 17)
        Me.btn_DispMaster.Name = "btn_DispMaster"
        Me.btn_DispMaster.Size = New System.Drawing.Size(150, 25)
        Me.btn_DispMaster.TabIndex = 9
        Me.btn_DispMaster.Text = "マスタサービス選択"
        Me.btn_DispMaster.UseVisualStyleBackColor = False
        '
        'grp_Option
        '
        Me.grp_Option.Controls.Add(Me.inm_Rate2)
        Me.grp_Option.Controls.Add(Me.inm_Rate)
        Me.grp_Option.Controls.Add(Me.icmb_Kubun)
        Me.grp_Option.Controls.Add(Me.lbl_Rate2Per)
        Me.grp_Option.Controls.Add(Me.lbl_Rate2)
        Me.grp_Option.Controls.Add(Me.lbl_TokusyuKubun)
        Me.grp_Option.Controls.Add(Me.lbl_Shikyugendogaku)
        Me.grp_Option.Controls.Add(Me.lbl_Rate)
        Me.grp_Option.Controls.Add(Me.lbl_RatePer)
        Me.grp_Option.Controls.Add(Me.grp_TaisyoTaisyogai2)
        Me.grp_Option.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Option.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Option.Location = New System.Drawing.Point(7, 322)
        Me.grp_Option.Name = "grp_Option"
        Me.grp_Option.Size = New System.Drawing.Size(580, 72)
        Me.grp_Option.TabIndex = 24
        Me.grp_Option.TabStop = False
        Me.grp_Option.Text = "その他"
        '
        'lbl_Rate2Per
        '
        Me.lbl_Rate2Per.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Rate2Per.Location = New System.Drawing.Point(541, 37)
        Me.lbl_Rate2Per.Name = "lbl_Rate2Per"
        Me.lbl_Rate2Per.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Rate2Per.TabIndex = 24
        Me.lbl_Rate2Per.Text = "％"
        Me.lbl_Rate2Per.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Rate2
        '
        Me.lbl_Rate2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Rate2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Rate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Rate2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Rate2.Location = New System.Drawing.Point(422, 37)
        Me.lbl_Rate2.Name = "lbl_Rate2"
        Me.lbl_Rate2.Size = New System.Drawing.Size(81, 21)
        Me.lbl_Rate2.TabIndex = 23
        Me.lbl_Rate2.Text = "減算率"
        Me.lbl_Rate2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TokusyuKubun
        '
        Me.lbl_TokusyuKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TokusyuKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TokusyuKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_TokusyuKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TokusyuKubun.Location = New System.Drawing.Point(10, 16)
        Me.lbl_TokusyuKubun.Name = "lbl_TokusyuKubun"
        Me.lbl_TokusyuKubun.Size = New System.Drawing.Size(146, 21)
        Me.lbl_TokusyuKubun.TabIndex = 2
        Me.lbl_TokusyuKubun.Text = "特殊設定区分"
        Me.lbl_TokusyuKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Shikyugendogaku
        '
        Me.lbl_Shikyugendogaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Shikyugendogaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Shikyugendogaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Shikyugendogaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Shikyugendogaku.Location = New System.Drawing.Point(10, 37)
        Me.lbl_Shikyugendogaku.Name = "lbl_Shikyugendogaku"
        Me.lbl_Shikyugendogaku.Size = New System.Drawing.Size(146, 21)
        Me.lbl_Shikyugendogaku.TabIndex = 9
        Me.lbl_Shikyugendogaku.Text = "支給限度額対象区分"
        Me.lbl_Shikyugendogaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Rate
        '
        Me.lbl_Rate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Rate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Rate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Rate.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Rate.Location = New System.Drawing.Point(422, 16)
        Me.lbl_Rate.Name = "lbl_Rate"
        Me.lbl_Rate.Size = New System.Drawing.Size(81, 21)
        Me.lbl_Rate.TabIndex = 20
        Me.lbl_Rate.Text = "加算割合"
        Me.lbl_Rate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_RatePer
        '
        Me.lbl_RatePer.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_RatePer.Location = New System.Drawing.Point(541, 16)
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
        Me.grp_TaisyoTaisyogai2.Location = New System.Drawing.Point(158, 33)
        Me.grp_TaisyoTaisyogai2.Name = "grp_TaisyoTaisyogai2"
        Me.grp_TaisyoTaisyogai2.Size = New System.Drawing.Size(124, 25)
        Me.grp_TaisyoTaisyogai2.TabIndex = 32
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
        Me.rdo_Taisyo2.TabIndex = 32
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
        Me.rdo_Taisyogai2.TabIndex = 32
        Me.rdo_Taisyogai2.Text = "対象外"
        Me.rdo_Taisyogai2.UseVisualStyleBackColor = False
        '
        'grp_Santei
        '
        Me.grp_Santei.Controls.Add(Me.inm_Kaisu)
        Me.grp_Santei.Controls.Add(Me.icmb_KaisuuLmtTrm)
        Me.grp_Santei.Controls.Add(Me.icmb_Tani)
        Me.grp_Santei.Controls.Add(Me.lbl_KaisuuLmtTrm)
        Me.grp_Santei.Controls.Add(Me.lbl_Seigen)
        Me.grp_Santei.Controls.Add(Me.lbl_SanteiTani)
        Me.grp_Santei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Santei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Santei.Location = New System.Drawing.Point(7, 241)
        Me.grp_Santei.Name = "grp_Santei"
        Me.grp_Santei.Size = New System.Drawing.Size(580, 72)
        Me.grp_Santei.TabIndex = 21
        Me.grp_Santei.TabStop = False
        Me.grp_Santei.Text = "算定"
        '
        'lbl_KaisuuLmtTrm
        '
        Me.lbl_KaisuuLmtTrm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KaisuuLmtTrm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_KaisuuLmtTrm.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KaisuuLmtTrm.Location = New System.Drawing.Point(10, 37)
        Me.lbl_KaisuuLmtTrm.Name = "lbl_KaisuuLmtTrm"
        Me.lbl_KaisuuLmtTrm.Size = New System.Drawing.Size(125, 21)
        Me.lbl_KaisuuLmtTrm.TabIndex = 4
        Me.lbl_KaisuuLmtTrm.Text = "算定回数制限期間"
        Me.lbl_KaisuuLmtTrm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Seigen
        '
        Me.lbl_Seigen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Seigen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Seigen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Seigen.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Seigen.Location = New System.Drawing.Point(284, 15)
        Me.lbl_Seigen.Name = "lbl_Seigen"
        Me.lbl_Seigen.Size = New System.Drawing.Size(113, 21)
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
        Me.lbl_SanteiTani.Location = New System.Drawing.Point(10, 16)
        Me.lbl_SanteiTani.Name = "lbl_SanteiTani"
        Me.lbl_SanteiTani.Size = New System.Drawing.Size(125, 21)
        Me.lbl_SanteiTani.TabIndex = 0
        Me.lbl_SanteiTani.Text = "算定単位"
        Me.lbl_SanteiTani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Hihokensya
        '
        Me.grp_Hihokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Hihokensya.Controls.Add(Me.Ibl_Youkaigo)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo1)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo2)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo3)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo4)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Kaigo5)
        Me.grp_Hihokensya.Controls.Add(Me.lbl_Taisyousya)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Jigyotaisyousya)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Shien1)
        Me.grp_Hihokensya.Controls.Add(Me.chk_Shien2)
        Me.grp_Hihokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Hihokensya.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Hihokensya.Location = New System.Drawing.Point(7, 132)
        Me.grp_Hihokensya.Name = "grp_Hihokensya"
        Me.grp_Hihokensya.Size = New System.Drawing.Size(580, 101)
        Me.grp_Hihokensya.TabIndex = 18
        Me.grp_Hihokensya.TabStop = False
        Me.grp_Hihokensya.Text = "対象者"
        '
        'chk_Kaigo1
        '
        Me.chk_Kaigo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.chk_Kaigo1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo1.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo1.Location = New System.Drawing.Point(25, 75)
        Me.chk_Kaigo1.Name = "chk_Kaigo1"
        Me.chk_Kaigo1.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo1.TabIndex = 21
        Me.chk_Kaigo1.Text = "要介護1"
        Me.chk_Kaigo1.UseVisualStyleBackColor = False
        '
        'chk_Kaigo2
        '
        Me.chk_Kaigo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.chk_Kaigo2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo2.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo2.Location = New System.Drawing.Point(105, 75)
        Me.chk_Kaigo2.Name = "chk_Kaigo2"
        Me.chk_Kaigo2.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo2.TabIndex = 22
        Me.chk_Kaigo2.Text = "要介護2"
        Me.chk_Kaigo2.UseVisualStyleBackColor = False
        '
        'chk_Kaigo3
        '
        Me.chk_Kaigo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.chk_Kaigo3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo3.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo3.Location = New System.Drawing.Point(185, 75)
        Me.chk_Kaigo3.Name = "chk_Kaigo3"
        Me.chk_Kaigo3.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo3.TabIndex = 23
        Me.chk_Kaigo3.Text = "要介護3"
        Me.chk_Kaigo3.UseVisualStyleBackColor = False
        '
        'chk_Kaigo4
        '
        Me.chk_Kaigo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.chk_Kaigo4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo4.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo4.Location = New System.Drawing.Point(265, 75)
        Me.chk_Kaigo4.Name = "chk_Kaigo4"
        Me.chk_Kaigo4.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo4.TabIndex = 24
        Me.chk_Kaigo4.Text = "要介護4"
        Me.chk_Kaigo4.UseVisualStyleBackColor = False
        '
        'chk_Kaigo5
        '
        Me.chk_Kaigo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.chk_Kaigo5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Kaigo5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Kaigo5.ForeColor = System.Drawing.Color.Black
        Me.chk_Kaigo5.Location = New System.Drawing.Point(345, 75)
        Me.chk_Kaigo5.Name = "chk_Kaigo5"
        Me.chk_Kaigo5.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kaigo5.TabIndex = 25
        Me.chk_Kaigo5.Text = "要介護5"
        Me.chk_Kaigo5.UseVisualStyleBackColor = False
        '
        'lbl_Taisyousya
        '
        Me.lbl_Taisyousya.BackColor = System.Drawing.Color.Lime
        Me.lbl_Taisyousya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Taisyousya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Taisyousya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Taisyousya.Location = New System.Drawing.Point(6, 0)
        Me.lbl_Taisyousya.Name = "lbl_Taisyousya"
        Me.lbl_Taisyousya.Size = New System.Drawing.Size(65, 17)
        Me.lbl_Taisyousya.TabIndex = 22
        Me.lbl_Taisyousya.Text = "対象者"
        Me.lbl_Taisyousya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Taisyousya.Visible = False
        '
        'chk_Jigyotaisyousya
        '
        Me.chk_Jigyotaisyousya.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Jigyotaisyousya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Jigyotaisyousya.ForeColor = System.Drawing.Color.Black
        Me.chk_Jigyotaisyousya.Location = New System.Drawing.Point(25, 24)
        Me.chk_Jigyotaisyousya.Name = "chk_Jigyotaisyousya"
        Me.chk_Jigyotaisyousya.Size = New System.Drawing.Size(92, 20)
        Me.chk_Jigyotaisyousya.TabIndex = 18
        Me.chk_Jigyotaisyousya.Text = "事業対象者"
        Me.chk_Jigyotaisyousya.UseVisualStyleBackColor = False
        '
        'chk_Shien1
        '
        Me.chk_Shien1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shien1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_Shien1.ForeColor = System.Drawing.Color.Black
        Me.chk_Shien1.Location = New System.Drawing.Point(25, 50)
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
        Me.chk_Shien2.Location = New System.Drawing.Point(105, 50)
        Me.chk_Shien2.Name = "chk_Shien2"
        Me.chk_Shien2.Size = New System.Drawing.Size(70, 20)
        Me.chk_Shien2.TabIndex = 20
        Me.chk_Shien2.Text = "要支援2"
        Me.chk_Shien2.UseVisualStyleBackColor = False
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
        'Ibl_Youkaigo
        '
        Me.Ibl_Youkaigo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Ibl_Youkaigo.Image = Global.My.Resources.Resources.hint
        Me.Ibl_Youkaigo.Location = New System.Drawing.Point(54, 0)
        Me.Ibl_Youkaigo.Name = "Ibl_Youkaigo"
        Me.Ibl_Youkaigo.Size = New System.Drawing.Size(17, 17)
        Me.Ibl_Youkaigo.TabIndex = 26
        '
        'idt_KikanEnd
        '
        Me.idt_KikanEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_KikanEnd.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.JapaneseDate
        Me.idt_KikanEnd.ComboColor = System.Drawing.Color.White
        Me.idt_KikanEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_KikanEnd.Format = CustomControl.CustomDateTime.FormatType.YearMonth
        Me.idt_KikanEnd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_KikanEnd.InitialDate = "20150401"
        Me.idt_KikanEnd.Location = New System.Drawing.Point(328, 104)
        Me.idt_KikanEnd.Name = "idt_KikanEnd"
        Me.idt_KikanEnd.Size = New System.Drawing.Size(193, 21)
        Me.idt_KikanEnd.TabIndex = 17
        '
        'idt_KikanStart
        '
        Me.idt_KikanStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_KikanStart.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.JapaneseDate
        Me.idt_KikanStart.ComboColor = System.Drawing.Color.White
        Me.idt_KikanStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_KikanStart.Format = CustomControl.CustomDateTime.FormatType.YearMonth
        Me.idt_KikanStart.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_KikanStart.InitialDate = "20150401"
        Me.idt_KikanStart.Location = New System.Drawing.Point(105, 104)
        Me.idt_KikanStart.Name = "idt_KikanStart"
        Me.idt_KikanStart.Size = New System.Drawing.Size(193, 21)
        Me.idt_KikanStart.TabIndex = 14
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
        Me.inm_Tani.TabIndex = 12
        Me.inm_Tani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ied_ServiceRyakusyo
        '
        Me.ied_ServiceRyakusyo.AllowSpace = CustomControl.CustomTextBox.DataType.ALL
        Me.ied_ServiceRyakusyo.Canhyphen = False
        Me.ied_ServiceRyakusyo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_ServiceRyakusyo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ServiceRyakusyo.Format = "Ｚ"
        Me.ied_ServiceRyakusyo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_ServiceRyakusyo.Location = New System.Drawing.Point(105, 62)
        Me.ied_ServiceRyakusyo.MaxLength = 32
        Me.ied_ServiceRyakusyo.Name = "ied_ServiceRyakusyo"
        Me.ied_ServiceRyakusyo.Size = New System.Drawing.Size(446, 20)
        Me.ied_ServiceRyakusyo.TabIndex = 11
        '
        'ied_Code
        '
        Me.ied_Code.AllowSpace = CustomControl.CustomTextBox.DataType.NOTHING
        Me.ied_Code.Canhyphen = False
        Me.ied_Code.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Code.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Code.Format = "A9^IOQ"
        Me.ied_Code.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_Code.Location = New System.Drawing.Point(105, 41)
        Me.ied_Code.MaxLength = 4
        Me.ied_Code.Name = "ied_Code"
        Me.ied_Code.Size = New System.Drawing.Size(36, 20)
        Me.ied_Code.TabIndex = 10
        '
        'icmb_Code
        '
        Me.icmb_Code.AllowSpace = CustomControl.CustomComboBox.DataType.ALL
        Me.icmb_Code.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Code.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Code.FormattingEnabled = True
        Me.icmb_Code.IntegralHeight = False
        Me.icmb_Code.Location = New System.Drawing.Point(105, 19)
        Me.icmb_Code.MaxDropDownItems = 20
        Me.icmb_Code.Name = "icmb_Code"
        Me.icmb_Code.Size = New System.Drawing.Size(250, 21)
        Me.icmb_Code.SubItems = CType(resources.GetObject("icmb_Code.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Code.TabIndex = 8
        '
        'inm_RiyosyaFtnGaku
        '
        Me.inm_RiyosyaFtnGaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_RiyosyaFtnGaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_RiyosyaFtnGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_RiyosyaFtnGaku.ForeColor = System.Drawing.Color.Black
        Me.inm_RiyosyaFtnGaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_RiyosyaFtnGaku.IsHyouji = True
        Me.inm_RiyosyaFtnGaku.Location = New System.Drawing.Point(109, 37)
        Me.inm_RiyosyaFtnGaku.MaxLength = 5
        Me.inm_RiyosyaFtnGaku.Name = "inm_RiyosyaFtnGaku"
        Me.inm_RiyosyaFtnGaku.NegativeColor = System.Drawing.Color.Empty
        Me.inm_RiyosyaFtnGaku.Size = New System.Drawing.Size(65, 20)
        Me.inm_RiyosyaFtnGaku.TabIndex = 34
        Me.inm_RiyosyaFtnGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'inm_Kyufuritsu
        '
        Me.inm_Kyufuritsu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kyufuritsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kyufuritsu.ForeColor = System.Drawing.Color.Black
        Me.inm_Kyufuritsu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kyufuritsu.IsHyouji = True
        Me.inm_Kyufuritsu.Location = New System.Drawing.Point(109, 16)
        Me.inm_Kyufuritsu.MaxLength = 3
        Me.inm_Kyufuritsu.Name = "inm_Kyufuritsu"
        Me.inm_Kyufuritsu.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kyufuritsu.Size = New System.Drawing.Size(50, 20)
        Me.inm_Kyufuritsu.TabIndex = 33
        Me.inm_Kyufuritsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kyufuritsu.ValueSign = CustomControl.CustomNumber.DataType.PLUS
        '
        'inm_Rate2
        '
        Me.inm_Rate2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Rate2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Rate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Rate2.ForeColor = System.Drawing.Color.Black
        Me.inm_Rate2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Rate2.IsHyouji = True
        Me.inm_Rate2.Location = New System.Drawing.Point(504, 37)
        Me.inm_Rate2.MaxLength = 3
        Me.inm_Rate2.Name = "inm_Rate2"
        Me.inm_Rate2.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Rate2.Size = New System.Drawing.Size(36, 20)
        Me.inm_Rate2.TabIndex = 31
        Me.inm_Rate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Rate2.UseNegativeColor = True
        Me.inm_Rate2.ValueSign = CustomControl.CustomNumber.DataType.PLUS
        '
        'inm_Rate
        '
        Me.inm_Rate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Rate.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Rate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Rate.ForeColor = System.Drawing.Color.Black
        Me.inm_Rate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Rate.IsHyouji = True
        Me.inm_Rate.Location = New System.Drawing.Point(504, 16)
        Me.inm_Rate.MaxLength = 3
        Me.inm_Rate.Name = "inm_Rate"
        Me.inm_Rate.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Rate.Size = New System.Drawing.Size(36, 20)
        Me.inm_Rate.TabIndex = 30
        Me.inm_Rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Rate.TextFormat = CustomControl.CustomNumber.DataFormat.COMMA
        Me.inm_Rate.UseNegativeColor = True
        Me.inm_Rate.ValueSign = CustomControl.CustomNumber.DataType.PLUS
        '
        'icmb_Kubun
        '
        Me.icmb_Kubun.AllowSpace = CustomControl.CustomComboBox.DataType.ALL
        Me.icmb_Kubun.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Kubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Kubun.DropDownWidth = 255
        Me.icmb_Kubun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Kubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Kubun.FormattingEnabled = True
        Me.icmb_Kubun.IntegralHeight = False
        Me.icmb_Kubun.Location = New System.Drawing.Point(158, 16)
        Me.icmb_Kubun.Name = "icmb_Kubun"
        Me.icmb_Kubun.Size = New System.Drawing.Size(255, 21)
        Me.icmb_Kubun.SubItems = CType(resources.GetObject("icmb_Kubun.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Kubun.TabIndex = 29
        '
        'inm_Kaisu
        '
        Me.inm_Kaisu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kaisu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kaisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kaisu.ForeColor = System.Drawing.Color.Black
        Me.inm_Kaisu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kaisu.IsHyouji = True
        Me.inm_Kaisu.Location = New System.Drawing.Point(398, 15)
        Me.inm_Kaisu.MaxLength = 2
        Me.inm_Kaisu.Name = "inm_Kaisu"
        Me.inm_Kaisu.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kaisu.Size = New System.Drawing.Size(28, 20)
        Me.inm_Kaisu.TabIndex = 27
        Me.inm_Kaisu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kaisu.ValueSign = CustomControl.CustomNumber.DataType.PLUS
        '
        'icmb_KaisuuLmtTrm
        '
        Me.icmb_KaisuuLmtTrm.AllowSpace = CustomControl.CustomComboBox.DataType.ALL
        Me.icmb_KaisuuLmtTrm.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_KaisuuLmtTrm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KaisuuLmtTrm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_KaisuuLmtTrm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_KaisuuLmtTrm.FormattingEnabled = True
        Me.icmb_KaisuuLmtTrm.IntegralHeight = False
        Me.icmb_KaisuuLmtTrm.Location = New System.Drawing.Point(136, 38)
        Me.icmb_KaisuuLmtTrm.Name = "icmb_KaisuuLmtTrm"
        Me.icmb_KaisuuLmtTrm.Size = New System.Drawing.Size(138, 21)
        Me.icmb_KaisuuLmtTrm.SubItems = CType(resources.GetObject("icmb_KaisuuLmtTrm.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_KaisuuLmtTrm.TabIndex = 28
        '
        'icmb_Tani
        '
        Me.icmb_Tani.AllowSpace = CustomControl.CustomComboBox.DataType.ALL
        Me.icmb_Tani.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Tani.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Tani.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Tani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Tani.FormattingEnabled = True
        Me.icmb_Tani.IntegralHeight = False
        Me.icmb_Tani.Location = New System.Drawing.Point(136, 15)
        Me.icmb_Tani.Name = "icmb_Tani"
        Me.icmb_Tani.Size = New System.Drawing.Size(138, 21)
        Me.icmb_Tani.SubItems = CType(resources.GetObject("icmb_Tani.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Tani.TabIndex = 26
        '
        'SogojigyoServiceControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_Touroku)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Name = "SogojigyoServiceControl"
        Me.Size = New System.Drawing.Size(600, 500)
        Me.grp_Touroku.ResumeLayout(False)
        Me.grp_Touroku.PerformLayout()
        Me.grp_Kyufuritsu.ResumeLayout(False)
        Me.grp_Kyufuritsu.PerformLayout()
        Me.grp_Option.ResumeLayout(False)
        Me.grp_Option.PerformLayout()
        Me.grp_TaisyoTaisyogai2.ResumeLayout(False)
        Me.grp_Santei.ResumeLayout(False)
        Me.grp_Santei.PerformLayout()
        Me.grp_Hihokensya.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
