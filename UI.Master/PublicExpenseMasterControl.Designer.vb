<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PublicExpenseMasterControl
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PublicExpenseMasterControl))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton()
        Me.tbl_btn_Return = New System.Windows.Forms.ToolBarButton()
        Me.tlb_sep_Sep = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Menu = New System.Windows.Forms.ToolBar()
        Me.tlb_sep_Sep2 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_sep_Sep3 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lbl_FormName = New System.Windows.Forms.Label()
        Me.grp_Regist = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.idt_EndNengetsu = New CustomControl.CustomDateTime()
        Me.idt_StartNengetsu = New CustomControl.CustomDateTime()
        Me.inm_KyuufuRitsu = New CustomControl.CustomNumber()
        Me.ied_KouhiName = New CustomControl.CustomTextBox()
        Me.ied_KouhiRyakusyou = New CustomControl.CustomTextBox()
        Me.ied_HoubetsuNo = New CustomControl.CustomTextBox()
        Me.inm_Yuusen = New CustomControl.CustomNumber()
        Me.btn_Service = New System.Windows.Forms.Button()
        Me.lbl_Kigou = New System.Windows.Forms.Label()
        Me.lbl_KouhiRyakusyou = New System.Windows.Forms.Label()
        Me.grp_TekiyoranKisaiBox = New System.Windows.Forms.GroupBox()
        Me.rdo_No = New System.Windows.Forms.RadioButton()
        Me.rdo_Yes = New System.Windows.Forms.RadioButton()
        Me.lbl_Honninfutan = New System.Windows.Forms.Label()
        Me.lbl_StartNengetsu = New System.Windows.Forms.Label()
        Me.lbl_HoubetsuNo = New System.Windows.Forms.Label()
        Me.lbl_EndNengetsu = New System.Windows.Forms.Label()
        Me.lbl_KouhiName = New System.Windows.Forms.Label()
        Me.lbl_Yuusen = New System.Windows.Forms.Label()
        Me.lbl_KyuufuRitu = New System.Windows.Forms.Label()
        Me.grp_SpecificList = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.icmb_Select = New CustomControl.CustomComboBox()
        Me.spr_PublicExpenseList = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnu_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Manual = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_Up = New System.Windows.Forms.Button()
        Me.btn_Down = New System.Windows.Forms.Button()
        Me.grp_Regist.SuspendLayout()
        Me.grp_TekiyoranKisaiBox.SuspendLayout()
        Me.grp_SpecificList.SuspendLayout()
        CType(Me.spr_PublicExpenseList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.ImageIndex = 6
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        '
        'tbl_btn_Return
        '
        Me.tbl_btn_Return.ImageIndex = 4
        Me.tbl_btn_Return.Name = "tbl_btn_Return"
        Me.tbl_btn_Return.Text = "    閉じる   "
        '
        'tlb_sep_Sep
        '
        Me.tlb_sep_Sep.Name = "tlb_sep_Sep"
        Me.tlb_sep_Sep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_New
        '
        Me.tlb_btn_New.ImageIndex = 5
        Me.tlb_btn_New.Name = "tlb_btn_New"
        Me.tlb_btn_New.Text = "新規作成"
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.AutoSize = False
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbl_btn_Return, Me.tlb_sep_Sep, Me.tlb_btn_New, Me.tlb_sep_Sep2, Me.tlb_btn_Delete, Me.tlb_sep_Sep3})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.Divider = False
        Me.tlb_Menu.Dock = System.Windows.Forms.DockStyle.None
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(264, 23)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(700, 56)
        Me.tlb_Menu.TabIndex = 1
        Me.tlb_Menu.TabStop = True
        '
        'tlb_sep_Sep2
        '
        Me.tlb_sep_Sep2.Name = "tlb_sep_Sep2"
        Me.tlb_sep_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_sep_Sep3
        '
        Me.tlb_sep_Sep3.Name = "tlb_sep_Sep3"
        Me.tlb_sep_Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "manyuaru")
        '
        'lbl_FormName
        '
        Me.lbl_FormName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_FormName.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_FormName.ForeColor = System.Drawing.Color.White
        Me.lbl_FormName.Location = New System.Drawing.Point(10, 36)
        Me.lbl_FormName.Name = "lbl_FormName"
        Me.lbl_FormName.Size = New System.Drawing.Size(248, 34)
        Me.lbl_FormName.TabIndex = 1
        Me.lbl_FormName.Text = "公費マスタ登録"
        Me.lbl_FormName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_Regist
        '
        Me.grp_Regist.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Regist.Controls.Add(Me.Label2)
        Me.grp_Regist.Controls.Add(Me.idt_EndNengetsu)
        Me.grp_Regist.Controls.Add(Me.idt_StartNengetsu)
        Me.grp_Regist.Controls.Add(Me.inm_KyuufuRitsu)
        Me.grp_Regist.Controls.Add(Me.ied_KouhiName)
        Me.grp_Regist.Controls.Add(Me.ied_KouhiRyakusyou)
        Me.grp_Regist.Controls.Add(Me.ied_HoubetsuNo)
        Me.grp_Regist.Controls.Add(Me.inm_Yuusen)
        Me.grp_Regist.Controls.Add(Me.btn_Service)
        Me.grp_Regist.Controls.Add(Me.lbl_Kigou)
        Me.grp_Regist.Controls.Add(Me.lbl_KouhiRyakusyou)
        Me.grp_Regist.Controls.Add(Me.grp_TekiyoranKisaiBox)
        Me.grp_Regist.Controls.Add(Me.lbl_Honninfutan)
        Me.grp_Regist.Controls.Add(Me.lbl_StartNengetsu)
        Me.grp_Regist.Controls.Add(Me.lbl_HoubetsuNo)
        Me.grp_Regist.Controls.Add(Me.lbl_EndNengetsu)
        Me.grp_Regist.Controls.Add(Me.lbl_KouhiName)
        Me.grp_Regist.Controls.Add(Me.lbl_Yuusen)
        Me.grp_Regist.Controls.Add(Me.lbl_KyuufuRitu)
        Me.grp_Regist.Enabled = False
        Me.grp_Regist.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Regist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Regist.Location = New System.Drawing.Point(10, 85)
        Me.grp_Regist.Name = "grp_Regist"
        Me.grp_Regist.Size = New System.Drawing.Size(900, 205)
        Me.grp_Regist.TabIndex = 2
        Me.grp_Regist.TabStop = False
        Me.grp_Regist.Text = "登録"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(491, 174)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(400, 21)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "（公費が適用されるサービス種類を変更する場合にクリック）"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'idt_EndNengetsu
        '
        Me.idt_EndNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_EndNengetsu.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.JepCalendar_MonthOnly
        Me.idt_EndNengetsu.ComboColor = System.Drawing.Color.White
        Me.idt_EndNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_EndNengetsu.Format = CustomControl.CustomDateTime.FormatType.Month
        Me.idt_EndNengetsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_EndNengetsu.InitialDate = "20030401"
        Me.idt_EndNengetsu.Location = New System.Drawing.Point(108, 172)
        Me.idt_EndNengetsu.Name = "idt_EndNengetsu"
        Me.idt_EndNengetsu.Size = New System.Drawing.Size(193, 21)
        Me.idt_EndNengetsu.TabIndex = 11
        '
        'idt_StartNengetsu
        '
        Me.idt_StartNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_StartNengetsu.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.JepCalendar_MonthOnly
        Me.idt_StartNengetsu.ComboColor = System.Drawing.Color.White
        Me.idt_StartNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_StartNengetsu.Format = CustomControl.CustomDateTime.FormatType.Month
        Me.idt_StartNengetsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_StartNengetsu.InitialDate = "20030401"
        Me.idt_StartNengetsu.Location = New System.Drawing.Point(108, 150)
        Me.idt_StartNengetsu.Name = "idt_StartNengetsu"
        Me.idt_StartNengetsu.Size = New System.Drawing.Size(193, 21)
        Me.idt_StartNengetsu.TabIndex = 8
        '
        'inm_KyuufuRitsu
        '
        Me.inm_KyuufuRitsu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_KyuufuRitsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_KyuufuRitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_KyuufuRitsu.ForeColor = System.Drawing.Color.Black
        Me.inm_KyuufuRitsu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_KyuufuRitsu.IsHyouji = True
        Me.inm_KyuufuRitsu.Location = New System.Drawing.Point(109, 107)
        Me.inm_KyuufuRitsu.MaxLength = 3
        Me.inm_KyuufuRitsu.Name = "inm_KyuufuRitsu"
        Me.inm_KyuufuRitsu.NegativeColor = System.Drawing.Color.Red
        Me.inm_KyuufuRitsu.Size = New System.Drawing.Size(36, 20)
        Me.inm_KyuufuRitsu.TabIndex = 6
        Me.inm_KyuufuRitsu.Text = "100"
        Me.inm_KyuufuRitsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_KyuufuRitsu.UseNegativeColor = True
        Me.inm_KyuufuRitsu.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'ied_KouhiName
        '
        Me.ied_KouhiName.AllowSpace = CustomControl.CustomTextBox.DataType.Both
        Me.ied_KouhiName.Canhyphen = False
        Me.ied_KouhiName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_KouhiName.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_KouhiName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_KouhiName.Format = "Ｚ"
        Me.ied_KouhiName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_KouhiName.Location = New System.Drawing.Point(108, 85)
        Me.ied_KouhiName.MaxLength = 40
        Me.ied_KouhiName.Name = "ied_KouhiName"
        Me.ied_KouhiName.Size = New System.Drawing.Size(572, 20)
        Me.ied_KouhiName.TabIndex = 5
        '
        'ied_KouhiRyakusyou
        '
        Me.ied_KouhiRyakusyou.AllowSpace = CustomControl.CustomTextBox.DataType.Both
        Me.ied_KouhiRyakusyou.Canhyphen = False
        Me.ied_KouhiRyakusyou.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_KouhiRyakusyou.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_KouhiRyakusyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_KouhiRyakusyou.Format = "Ｚ"
        Me.ied_KouhiRyakusyou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_KouhiRyakusyou.Location = New System.Drawing.Point(108, 63)
        Me.ied_KouhiRyakusyou.MaxLength = 12
        Me.ied_KouhiRyakusyou.Name = "ied_KouhiRyakusyou"
        Me.ied_KouhiRyakusyou.Size = New System.Drawing.Size(180, 20)
        Me.ied_KouhiRyakusyou.TabIndex = 4
        '
        'ied_HoubetsuNo
        '
        Me.ied_HoubetsuNo.AllowSpace = CustomControl.CustomTextBox.DataType.Number
        Me.ied_HoubetsuNo.Canhyphen = False
        Me.ied_HoubetsuNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_HoubetsuNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_HoubetsuNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_HoubetsuNo.Format = "9"
        Me.ied_HoubetsuNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_HoubetsuNo.Location = New System.Drawing.Point(108, 41)
        Me.ied_HoubetsuNo.MaxLength = 2
        Me.ied_HoubetsuNo.Name = "ied_HoubetsuNo"
        Me.ied_HoubetsuNo.Size = New System.Drawing.Size(20, 20)
        Me.ied_HoubetsuNo.TabIndex = 3
        '
        'inm_Yuusen
        '
        Me.inm_Yuusen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Yuusen.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Yuusen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Yuusen.ForeColor = System.Drawing.Color.Black
        Me.inm_Yuusen.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Yuusen.IsHyouji = False
        Me.inm_Yuusen.Location = New System.Drawing.Point(108, 19)
        Me.inm_Yuusen.MaxLength = 3
        Me.inm_Yuusen.Name = "inm_Yuusen"
        Me.inm_Yuusen.NegativeColor = System.Drawing.Color.Red
        Me.inm_Yuusen.Size = New System.Drawing.Size(36, 20)
        Me.inm_Yuusen.TabIndex = 2
        Me.inm_Yuusen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Yuusen.UseNegativeColor = True
        '
        'btn_Service
        '
        Me.btn_Service.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Service.Location = New System.Drawing.Point(588, 141)
        Me.btn_Service.Name = "btn_Service"
        Me.btn_Service.Size = New System.Drawing.Size(200, 30)
        Me.btn_Service.TabIndex = 14
        Me.btn_Service.Text = "公費適用サービス種類"
        '
        'lbl_Kigou
        '
        Me.lbl_Kigou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigou.Location = New System.Drawing.Point(147, 107)
        Me.lbl_Kigou.Name = "lbl_Kigou"
        Me.lbl_Kigou.Size = New System.Drawing.Size(20, 21)
        Me.lbl_Kigou.TabIndex = 6
        Me.lbl_Kigou.Text = "％"
        Me.lbl_Kigou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KouhiRyakusyou
        '
        Me.lbl_KouhiRyakusyou.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KouhiRyakusyou.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KouhiRyakusyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KouhiRyakusyou.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KouhiRyakusyou.Location = New System.Drawing.Point(14, 62)
        Me.lbl_KouhiRyakusyou.Name = "lbl_KouhiRyakusyou"
        Me.lbl_KouhiRyakusyou.Size = New System.Drawing.Size(93, 21)
        Me.lbl_KouhiRyakusyou.TabIndex = 4
        Me.lbl_KouhiRyakusyou.Text = "公費略称"
        Me.lbl_KouhiRyakusyou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_TekiyoranKisaiBox
        '
        Me.grp_TekiyoranKisaiBox.Controls.Add(Me.rdo_No)
        Me.grp_TekiyoranKisaiBox.Controls.Add(Me.rdo_Yes)
        Me.grp_TekiyoranKisaiBox.Location = New System.Drawing.Point(108, 122)
        Me.grp_TekiyoranKisaiBox.Name = "grp_TekiyoranKisaiBox"
        Me.grp_TekiyoranKisaiBox.Size = New System.Drawing.Size(110, 26)
        Me.grp_TekiyoranKisaiBox.TabIndex = 7
        Me.grp_TekiyoranKisaiBox.TabStop = False
        '
        'rdo_No
        '
        Me.rdo_No.BackColor = System.Drawing.Color.White
        Me.rdo_No.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_No.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_No.Location = New System.Drawing.Point(54, 5)
        Me.rdo_No.Name = "rdo_No"
        Me.rdo_No.Size = New System.Drawing.Size(45, 21)
        Me.rdo_No.TabIndex = 7
        Me.rdo_No.Text = "なし"
        Me.rdo_No.UseVisualStyleBackColor = False
        '
        'rdo_Yes
        '
        Me.rdo_Yes.BackColor = System.Drawing.Color.White
        Me.rdo_Yes.Checked = True
        Me.rdo_Yes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Yes.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_Yes.Location = New System.Drawing.Point(2, 5)
        Me.rdo_Yes.Name = "rdo_Yes"
        Me.rdo_Yes.Size = New System.Drawing.Size(45, 21)
        Me.rdo_Yes.TabIndex = 7
        Me.rdo_Yes.TabStop = True
        Me.rdo_Yes.Text = "あり"
        Me.rdo_Yes.UseVisualStyleBackColor = False
        '
        'lbl_Honninfutan
        '
        Me.lbl_Honninfutan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Honninfutan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Honninfutan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Honninfutan.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Honninfutan.Location = New System.Drawing.Point(14, 128)
        Me.lbl_Honninfutan.Name = "lbl_Honninfutan"
        Me.lbl_Honninfutan.Size = New System.Drawing.Size(93, 21)
        Me.lbl_Honninfutan.TabIndex = 7
        Me.lbl_Honninfutan.Text = "本人負担"
        Me.lbl_Honninfutan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_StartNengetsu
        '
        Me.lbl_StartNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_StartNengetsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StartNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_StartNengetsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_StartNengetsu.Location = New System.Drawing.Point(14, 150)
        Me.lbl_StartNengetsu.Name = "lbl_StartNengetsu"
        Me.lbl_StartNengetsu.Size = New System.Drawing.Size(93, 21)
        Me.lbl_StartNengetsu.TabIndex = 8
        Me.lbl_StartNengetsu.Text = "適用開始年月"
        Me.lbl_StartNengetsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HoubetsuNo
        '
        Me.lbl_HoubetsuNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoubetsuNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoubetsuNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoubetsuNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HoubetsuNo.Location = New System.Drawing.Point(14, 40)
        Me.lbl_HoubetsuNo.Name = "lbl_HoubetsuNo"
        Me.lbl_HoubetsuNo.Size = New System.Drawing.Size(93, 21)
        Me.lbl_HoubetsuNo.TabIndex = 3
        Me.lbl_HoubetsuNo.Text = "法別番号"
        Me.lbl_HoubetsuNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_EndNengetsu
        '
        Me.lbl_EndNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_EndNengetsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EndNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_EndNengetsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_EndNengetsu.Location = New System.Drawing.Point(14, 172)
        Me.lbl_EndNengetsu.Name = "lbl_EndNengetsu"
        Me.lbl_EndNengetsu.Size = New System.Drawing.Size(93, 21)
        Me.lbl_EndNengetsu.TabIndex = 11
        Me.lbl_EndNengetsu.Text = "適用終了年月"
        Me.lbl_EndNengetsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KouhiName
        '
        Me.lbl_KouhiName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KouhiName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KouhiName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KouhiName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KouhiName.Location = New System.Drawing.Point(14, 84)
        Me.lbl_KouhiName.Name = "lbl_KouhiName"
        Me.lbl_KouhiName.Size = New System.Drawing.Size(93, 21)
        Me.lbl_KouhiName.TabIndex = 5
        Me.lbl_KouhiName.Text = "公費名称"
        Me.lbl_KouhiName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Yuusen
        '
        Me.lbl_Yuusen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Yuusen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Yuusen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Yuusen.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Yuusen.Location = New System.Drawing.Point(14, 18)
        Me.lbl_Yuusen.Name = "lbl_Yuusen"
        Me.lbl_Yuusen.Size = New System.Drawing.Size(93, 21)
        Me.lbl_Yuusen.TabIndex = 2
        Me.lbl_Yuusen.Text = "優先順位"
        Me.lbl_Yuusen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KyuufuRitu
        '
        Me.lbl_KyuufuRitu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KyuufuRitu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KyuufuRitu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuufuRitu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KyuufuRitu.Location = New System.Drawing.Point(14, 106)
        Me.lbl_KyuufuRitu.Name = "lbl_KyuufuRitu"
        Me.lbl_KyuufuRitu.Size = New System.Drawing.Size(93, 21)
        Me.lbl_KyuufuRitu.TabIndex = 6
        Me.lbl_KyuufuRitu.Text = "公費給付率"
        Me.lbl_KyuufuRitu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_SpecificList
        '
        Me.grp_SpecificList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_SpecificList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_SpecificList.Controls.Add(Me.Label1)
        Me.grp_SpecificList.Controls.Add(Me.TextBox1)
        Me.grp_SpecificList.Controls.Add(Me.icmb_Select)
        Me.grp_SpecificList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_SpecificList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_SpecificList.Location = New System.Drawing.Point(10, 363)
        Me.grp_SpecificList.Name = "grp_SpecificList"
        Me.grp_SpecificList.Size = New System.Drawing.Size(1044, 260)
        Me.grp_SpecificList.TabIndex = 16
        Me.grp_SpecificList.TabStop = False
        Me.grp_SpecificList.Text = "公費マスタ一覧"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.Location = New System.Drawing.Point(741, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 20)
        Me.Label1.TabIndex = 19
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(739, 74)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(262, 129)
        Me.TextBox1.TabIndex = 17
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "    公費情報の修正・削除について" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "簡易入力ソフトにあらかじめ登録されている公費情報は削除" & _
    "できません。（変更のみ可）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "既に適用対象となる利用者を設定している公費を修正した場合、必ず利用者台帳の" & _
    "公費情報を登録しなおしてください。"
        '
        'icmb_Select
        '
        Me.icmb_Select.AllowSpace = CustomControl.CustomComboBox.DataType.Both
        Me.icmb_Select.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Select.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Select.Enabled = False
        Me.icmb_Select.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Select.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Select.FormattingEnabled = True
        Me.icmb_Select.IntegralHeight = False
        Me.icmb_Select.Items.AddRange(New Object() {"最新情報のみ", "全て表示"})
        Me.icmb_Select.Location = New System.Drawing.Point(14, 18)
        Me.icmb_Select.Name = "icmb_Select"
        Me.icmb_Select.Size = New System.Drawing.Size(190, 21)
        Me.icmb_Select.SubItems = Nothing
        Me.icmb_Select.TabIndex = 16
        '
        'spr_PublicExpenseList
        '
        Me.spr_PublicExpenseList.AllowUserToAddRows = False
        Me.spr_PublicExpenseList.AllowUserToDeleteRows = False
        Me.spr_PublicExpenseList.AllowUserToResizeColumns = False
        Me.spr_PublicExpenseList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_PublicExpenseList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.spr_PublicExpenseList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_PublicExpenseList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_PublicExpenseList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_PublicExpenseList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.spr_PublicExpenseList.ColumnHeadersHeight = 22
        Me.spr_PublicExpenseList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_PublicExpenseList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.spr_PublicExpenseList.EnableHeadersVisualStyles = False
        Me.spr_PublicExpenseList.Location = New System.Drawing.Point(24, 411)
        Me.spr_PublicExpenseList.MultiSelect = False
        Me.spr_PublicExpenseList.Name = "spr_PublicExpenseList"
        Me.spr_PublicExpenseList.ReadOnly = True
        Me.spr_PublicExpenseList.RowHeadersVisible = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_PublicExpenseList.RowsDefaultCellStyle = DataGridViewCellStyle17
        Me.spr_PublicExpenseList.RowTemplate.Height = 21
        Me.spr_PublicExpenseList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_PublicExpenseList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_PublicExpenseList.Size = New System.Drawing.Size(685, 206)
        Me.spr_PublicExpenseList.StandardTab = True
        Me.spr_PublicExpenseList.TabIndex = 17
        '
        'Column1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "##0"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column1.HeaderText = "優先"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'Column2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "99"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = "法別"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 60
        '
        'Column3
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column3.HeaderText = "公費略称"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 190
        '
        'Column4
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "##0"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column4.HeaderText = "給付率"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 60
        '
        'Column5
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column5.HeaderText = "本人負担"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 80
        '
        'Column6
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Format = "元号__年__月"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column6.HeaderText = "適用開始年月"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 110
        '
        'Column7
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.Format = "元号__年__月"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column7.HeaderText = "適用終了年月"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 110
        '
        'Column8
        '
        Me.Column8.HeaderText = "Column8"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackgroundImage = Global.UI.Master.My.Resources.Resources.MenuStrip_BackImage
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Help})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1064, 22)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "ヘルプ(&H)"
        '
        'mnu_Help
        '
        Me.mnu_Help.AutoSize = False
        Me.mnu_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Manual})
        Me.mnu_Help.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnu_Help.Margin = New System.Windows.Forms.Padding(0, -2, 0, 0)
        Me.mnu_Help.Name = "mnu_Help"
        Me.mnu_Help.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnu_Help.Size = New System.Drawing.Size(64, 20)
        Me.mnu_Help.Text = "ヘルプ(&H)"
        '
        'mnu_Manual
        '
        Me.mnu_Manual.Name = "mnu_Manual"
        Me.mnu_Manual.Size = New System.Drawing.Size(156, 22)
        Me.mnu_Manual.Text = "マニュアル(&M)"
        '
        'btn_Up
        '
        Me.btn_Up.BackColor = System.Drawing.Color.Transparent
        Me.btn_Up.Image = Global.UI.Master.My.Resources.Resources.btn_up_syusei
        Me.btn_Up.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.Location = New System.Drawing.Point(449, 315)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(113, 30)
        Me.btn_Up.TabIndex = 18
        Me.btn_Up.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.UseVisualStyleBackColor = False
        '
        'btn_Down
        '
        Me.btn_Down.BackColor = System.Drawing.Color.Transparent
        Me.btn_Down.Enabled = False
        Me.btn_Down.Image = Global.UI.Master.My.Resources.Resources.btn_down_touroku
        Me.btn_Down.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Down.Location = New System.Drawing.Point(297, 315)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(113, 30)
        Me.btn_Down.TabIndex = 15
        Me.btn_Down.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Down.UseVisualStyleBackColor = False
        '
        'PublicExpenseMasterControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1064, 642)
        Me.Controls.Add(Me.spr_PublicExpenseList)
        Me.Controls.Add(Me.grp_SpecificList)
        Me.Controls.Add(Me.grp_Regist)
        Me.Controls.Add(Me.lbl_FormName)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Controls.Add(Me.btn_Down)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "PublicExpenseMasterControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "簡易入力ソフト 　　＜事業所が設定されていません＞"
        Me.grp_Regist.ResumeLayout(False)
        Me.grp_Regist.PerformLayout()
        Me.grp_TekiyoranKisaiBox.ResumeLayout(False)
        Me.grp_SpecificList.ResumeLayout(False)
        Me.grp_SpecificList.PerformLayout()
        CType(Me.spr_PublicExpenseList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbl_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents tlb_sep_Sep As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tlb_sep_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnu_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_FormName As System.Windows.Forms.Label
    Friend WithEvents tlb_sep_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents grp_Regist As System.Windows.Forms.GroupBox
    Friend WithEvents idt_EndNengetsu As CustomControl.CustomDateTime
    Friend WithEvents idt_StartNengetsu As CustomControl.CustomDateTime
    Friend WithEvents inm_KyuufuRitsu As CustomControl.CustomNumber
    Friend WithEvents ied_KouhiName As CustomControl.CustomTextBox
    Friend WithEvents ied_KouhiRyakusyou As CustomControl.CustomTextBox
    Friend WithEvents ied_HoubetsuNo As CustomControl.CustomTextBox
    Friend WithEvents inm_Yuusen As CustomControl.CustomNumber
    Friend WithEvents btn_Service As System.Windows.Forms.Button
    Friend WithEvents lbl_Kigou As System.Windows.Forms.Label
    Friend WithEvents lbl_KouhiRyakusyou As System.Windows.Forms.Label
    Friend WithEvents grp_TekiyoranKisaiBox As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_No As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Yes As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Honninfutan As System.Windows.Forms.Label
    Friend WithEvents lbl_StartNengetsu As System.Windows.Forms.Label
    Friend WithEvents lbl_HoubetsuNo As System.Windows.Forms.Label
    Friend WithEvents lbl_EndNengetsu As System.Windows.Forms.Label
    Friend WithEvents lbl_KouhiName As System.Windows.Forms.Label
    Friend WithEvents lbl_Yuusen As System.Windows.Forms.Label
    Friend WithEvents lbl_KyuufuRitu As System.Windows.Forms.Label
    Friend WithEvents grp_SpecificList As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_Select As CustomControl.CustomComboBox
    Friend WithEvents spr_PublicExpenseList As System.Windows.Forms.DataGridView
    Friend WithEvents tlb_sep_Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnu_Manual As System.Windows.Forms.ToolStripMenuItem

End Class
