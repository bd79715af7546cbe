Namespace UI.SCR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServiceMasterControl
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ServiceMasterControl))
        Me.spr_List = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.特定処遇改善加算 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tab_List = New System.Windows.Forms.GroupBox
        Me.tab_p_ServiceMaster = New System.Windows.Forms.GroupBox
        Me.icmb_InsNo = New CustomControl.CustomComboBox
        Me.ied_InsName = New CustomControl.CustomTextBox
        Me.btn_Kakutei = New System.Windows.Forms.Button
        Me.btn_Clear = New System.Windows.Forms.Button
        Me.lbl_InsName = New System.Windows.Forms.Label
        Me.lbl_InsNo = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tlb_sep_Sep = New System.Windows.Forms.ToolBarButton
        Me.tbl_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Fukusya = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton
        Me.tlb_sep_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Manyuaru = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_Left = New System.Windows.Forms.Button
        Me.btn_Right = New System.Windows.Forms.Button
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Manual = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.lbl_Title = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.tab_PreservationService = New System.Windows.Forms.TabPage
        Me.ctrl_PreventionService = New UI.SCR.PreservationServiceControl
        Me.tab_CommunityService = New System.Windows.Forms.TabPage
        Me.ctrl_CommunityService = New UI.SCR.CommunityServiceControl
        Me.tab_MunicipalityService = New System.Windows.Forms.TabPage
        Me.ctrl_MunicipalityService = New UI.SCR.MunicipalityServiceControl
        Me.tab_SogojigyoServiceMinashi = New System.Windows.Forms.TabPage
        Me.tab_SogojigyoServiceAlone = New System.Windows.Forms.TabPage
        Me.tab_SogojigyoServiceFixed = New System.Windows.Forms.TabPage
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.tab_Service = New System.Windows.Forms.TabControl
        Me.tab_CareService = New System.Windows.Forms.TabPage
        Me.ctrl_CareService = New UI.SCR.CareServiceControl
        Me.lbl_TitleSansyou = New System.Windows.Forms.Label
        Me.lbl_Remarks = New System.Windows.Forms.Label
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_List.SuspendLayout()
        Me.tab_p_ServiceMaster.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.tab_PreservationService.SuspendLayout()
        Me.tab_CommunityService.SuspendLayout()
        Me.tab_MunicipalityService.SuspendLayout()
        Me.tab_Service.SuspendLayout()
        Me.tab_CareService.SuspendLayout()
        Me.SuspendLayout()
        '
        'spr_List
        '
        Me.spr_List.AllowUserToAddRows = False
        Me.spr_List.AllowUserToDeleteRows = False
        Me.spr_List.AllowUserToResizeColumns = False
        Me.spr_List.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_List.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.spr_List.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_List.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_List.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.spr_List.ColumnHeadersHeight = 22
        Me.spr_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.特定処遇改善加算})
        Me.spr_List.EnableHeadersVisualStyles = False
        Me.spr_List.Location = New System.Drawing.Point(18, 234)
        Me.spr_List.MultiSelect = False
        Me.spr_List.Name = "spr_List"
        Me.spr_List.ReadOnly = True
        Me.spr_List.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_List.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.spr_List.RowTemplate.Height = 21
        Me.spr_List.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_List.Size = New System.Drawing.Size(355, 385)
        Me.spr_List.StandardTab = True
        Me.spr_List.TabIndex = 5
        '
        'Column1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column1.HeaderText = " コード"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 75
        '
        'Column2
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column2.HeaderText = "適用開始年月"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column3.HeaderText = "サービス名称"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 300
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Visible = False
        '
        'Column5
        '
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Visible = False
        '
        'Column6
        '
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Visible = False
        '
        'Column7
        '
        Me.Column7.HeaderText = "Column7"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Visible = False
        '
        'Column8
        '
        Me.Column8.HeaderText = "Column8"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Visible = False
        '
        '特定処遇改善加算
        '
        Me.特定処遇改善加算.HeaderText = "特定処遇改善加算"
        Me.特定処遇改善加算.Name = "特定処遇改善加算"
        Me.特定処遇改善加算.ReadOnly = True
        Me.特定処遇改善加算.Visible = False
        '
        'tab_List
        '
        Me.tab_List.Controls.Add(Me.tab_p_ServiceMaster)
        Me.tab_List.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tab_List.Location = New System.Drawing.Point(12, 82)
        Me.tab_List.Name = "tab_List"
        Me.tab_List.Size = New System.Drawing.Size(369, 554)
        Me.tab_List.TabIndex = 2
        Me.tab_List.TabStop = False
        Me.tab_List.Text = "単位数マスタ一覧"
        '
        'tab_p_ServiceMaster
        '
        Me.tab_p_ServiceMaster.Controls.Add(Me.icmb_InsNo)
        Me.tab_p_ServiceMaster.Controls.Add(Me.ied_InsName)
        Me.tab_p_ServiceMaster.Controls.Add(Me.btn_Kakutei)
        Me.tab_p_ServiceMaster.Controls.Add(Me.btn_Clear)
        Me.tab_p_ServiceMaster.Controls.Add(Me.lbl_InsName)
        Me.tab_p_ServiceMaster.Controls.Add(Me.lbl_InsNo)
        Me.tab_p_ServiceMaster.Location = New System.Drawing.Point(6, 20)
        Me.tab_p_ServiceMaster.Name = "tab_p_ServiceMaster"
        Me.tab_p_ServiceMaster.Size = New System.Drawing.Size(353, 122)
        Me.tab_p_ServiceMaster.TabIndex = 2
        Me.tab_p_ServiceMaster.TabStop = False
        '
        'icmb_InsNo
        '
        Me.icmb_InsNo.AllowSpace = CustomControl.CustomComboBox.DataType.All
        Me.icmb_InsNo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_InsNo.ComFormat = "9"
        Me.icmb_InsNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_InsNo.FormattingEnabled = True
        Me.icmb_InsNo.IntegralHeight = False
        Me.icmb_InsNo.Location = New System.Drawing.Point(92, 26)
        Me.icmb_InsNo.MaxLength = 6
        Me.icmb_InsNo.Name = "icmb_InsNo"
        Me.icmb_InsNo.Size = New System.Drawing.Size(70, 21)
        Me.icmb_InsNo.SubItems = CType(resources.GetObject("icmb_InsNo.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_InsNo.TabIndex = 2
        '
        'ied_InsName
        '
        Me.ied_InsName.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_InsName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_InsName.Canhyphen = False
        Me.ied_InsName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_InsName.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_InsName.Enabled = False
        Me.ied_InsName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_InsName.Format = "HＺ"
        Me.ied_InsName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_InsName.Location = New System.Drawing.Point(92, 52)
        Me.ied_InsName.MaxLength = 24
        Me.ied_InsName.Name = "ied_InsName"
        Me.ied_InsName.Size = New System.Drawing.Size(241, 20)
        Me.ied_InsName.TabIndex = 2
        Me.ied_InsName.TabStop = False
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(241, 83)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 3
        Me.btn_Kakutei.Text = "確定"
        Me.btn_Kakutei.UseVisualStyleBackColor = False
        '
        'btn_Clear
        '
        Me.btn_Clear.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Clear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Clear.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_Clear.Location = New System.Drawing.Point(135, 83)
        Me.btn_Clear.Name = "btn_Clear"
        Me.btn_Clear.Size = New System.Drawing.Size(100, 30)
        Me.btn_Clear.TabIndex = 4
        Me.btn_Clear.Text = "クリア"
        Me.btn_Clear.UseVisualStyleBackColor = False
        '
        'lbl_InsName
        '
        Me.lbl_InsName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_InsName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_InsName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_InsName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_InsName.Location = New System.Drawing.Point(5, 51)
        Me.lbl_InsName.Name = "lbl_InsName"
        Me.lbl_InsName.Size = New System.Drawing.Size(86, 21)
        Me.lbl_InsName.TabIndex = 11
        Me.lbl_InsName.Text = "保険者名称"
        Me.lbl_InsName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_InsNo
        '
        Me.lbl_InsNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_InsNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_InsNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_InsNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_InsNo.Location = New System.Drawing.Point(5, 26)
        Me.lbl_InsNo.Name = "lbl_InsNo"
        Me.lbl_InsNo.Size = New System.Drawing.Size(86, 21)
        Me.lbl_InsNo.TabIndex = 10
        Me.lbl_InsNo.Text = "保険者番号"
        Me.lbl_InsNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'tlb_sep_Sep
        '
        Me.tlb_sep_Sep.Name = "tlb_sep_Sep"
        Me.tlb_sep_Sep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbl_btn_Return
        '
        Me.tbl_btn_Return.ImageIndex = 3
        Me.tbl_btn_Return.Name = "tbl_btn_Return"
        Me.tbl_btn_Return.Text = "    閉じる   "
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.AutoSize = False
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbl_btn_Return, Me.tlb_sep_Sep, Me.tlb_btn_New, Me.ToolBarButton2, Me.tlb_btn_Fukusya, Me.ToolBarButton1, Me.tlb_btn_Delete, Me.tlb_sep_Sep1, Me.tlb_btn_Manyuaru, Me.ToolBarButton3})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.Divider = False
        Me.tlb_Menu.Dock = System.Windows.Forms.DockStyle.None
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(309, 22)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(629, 57)
        Me.tlb_Menu.TabIndex = 1
        Me.tlb_Menu.TabStop = True
        '
        'tlb_btn_New
        '
        Me.tlb_btn_New.ImageIndex = 4
        Me.tlb_btn_New.Name = "tlb_btn_New"
        Me.tlb_btn_New.Text = "新規作成"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Fukusya
        '
        Me.tlb_btn_Fukusya.ImageIndex = 7
        Me.tlb_btn_Fukusya.Name = "tlb_btn_Fukusya"
        Me.tlb_btn_Fukusya.Text = "複写作成"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.ImageIndex = 5
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        '
        'tlb_sep_Sep1
        '
        Me.tlb_sep_Sep1.Name = "tlb_sep_Sep1"
        Me.tlb_sep_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Manyuaru
        '
        Me.tlb_btn_Manyuaru.ImageIndex = 6
        Me.tlb_btn_Manyuaru.Name = "tlb_btn_Manyuaru"
        Me.tlb_btn_Manyuaru.Text = "マニュアル"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "Meu1")
        Me.ImageList1.Images.SetKeyName(4, "Meu2")
        Me.ImageList1.Images.SetKeyName(5, "Meu4")
        Me.ImageList1.Images.SetKeyName(6, "manyuaru.png")
        Me.ImageList1.Images.SetKeyName(7, "複写作成.png")
        '
        'btn_Left
        '
        Me.btn_Left.BackColor = System.Drawing.Color.Transparent
        Me.btn_Left.Enabled = False
        Me.btn_Left.Image = Global.My.Resources.Resources.btn_left_2
        Me.btn_Left.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Left.Location = New System.Drawing.Point(389, 289)
        Me.btn_Left.Name = "btn_Left"
        Me.btn_Left.Size = New System.Drawing.Size(43, 48)
        Me.btn_Left.TabIndex = 39
        Me.btn_Left.Text = "登録"
        Me.btn_Left.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Left.UseVisualStyleBackColor = False
        '
        'btn_Right
        '
        Me.btn_Right.BackColor = System.Drawing.Color.Transparent
        Me.btn_Right.Image = Global.My.Resources.Resources.btn_right_2
        Me.btn_Right.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Right.Location = New System.Drawing.Point(388, 162)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(43, 48)
        Me.btn_Right.TabIndex = 6
        Me.btn_Right.Text = "編集"
        Me.btn_Right.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Right.UseVisualStyleBackColor = False
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.AutoSize = False
        Me.ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Manual})
        Me.ToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, -2, 0, 0)
        Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
        Me.ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.ToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'mnu_Manual
        '
        Me.mnu_Manual.Name = "mnu_Manual"
        Me.mnu_Manual.Size = New System.Drawing.Size(138, 22)
        Me.mnu_Manual.Text = "マニュアル(&M)"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'lbl_Title
        '
        Me.lbl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Title.ForeColor = System.Drawing.Color.White
        Me.lbl_Title.Location = New System.Drawing.Point(10, 36)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(248, 34)
        Me.lbl_Title.TabIndex = 76
        Me.lbl_Title.Text = "単位数マスタ登録"
        Me.lbl_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackgroundImage = Global.My.Resources.Resources.MenuStrip_BackImage
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1064, 22)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tab_PreservationService
        '
        Me.tab_PreservationService.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_PreservationService.Controls.Add(Me.ctrl_PreventionService)
        Me.tab_PreservationService.Location = New System.Drawing.Point(4, 42)
        Me.tab_PreservationService.Name = "tab_PreservationService"
        Me.tab_PreservationService.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_PreservationService.Size = New System.Drawing.Size(612, 504)
        Me.tab_PreservationService.TabIndex = 1
        Me.tab_PreservationService.Tag = "PreservationService"
        Me.tab_PreservationService.Text = "介護予防サービス"
        '
        'ctrl_PreventionService
        '
        Me.ctrl_PreventionService.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_PreventionService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_PreventionService.Location = New System.Drawing.Point(0, 0)
        Me.ctrl_PreventionService.Name = "ctrl_PreventionService"
        Me.ctrl_PreventionService.Size = New System.Drawing.Size(600, 500)
        Me.ctrl_PreventionService.TabIndex = 8
        '
        'tab_CommunityService
        '
        Me.tab_CommunityService.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_CommunityService.Controls.Add(Me.ctrl_CommunityService)
        Me.tab_CommunityService.Location = New System.Drawing.Point(4, 42)
        Me.tab_CommunityService.Name = "tab_CommunityService"
        Me.tab_CommunityService.Size = New System.Drawing.Size(612, 504)
        Me.tab_CommunityService.TabIndex = 2
        Me.tab_CommunityService.Tag = "CommunityService"
        Me.tab_CommunityService.Text = "地域密着型サービス"
        '
        'ctrl_CommunityService
        '
        Me.ctrl_CommunityService.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_CommunityService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ctrl_CommunityService.Location = New System.Drawing.Point(0, 0)
        Me.ctrl_CommunityService.Name = "ctrl_CommunityService"
        Me.ctrl_CommunityService.Size = New System.Drawing.Size(600, 500)
        Me.ctrl_CommunityService.TabIndex = 8
        '
        'tab_MunicipalityService
        '
        Me.tab_MunicipalityService.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_MunicipalityService.Controls.Add(Me.ctrl_MunicipalityService)
        Me.tab_MunicipalityService.Location = New System.Drawing.Point(4, 42)
        Me.tab_MunicipalityService.Name = "tab_MunicipalityService"
        Me.tab_MunicipalityService.Size = New System.Drawing.Size(612, 504)
        Me.tab_MunicipalityService.TabIndex = 3
        Me.tab_MunicipalityService.Tag = "MunicipalityService"
        Me.tab_MunicipalityService.Text = "市町村特別給付  "
        '
        'ctrl_MunicipalityService
        '
        Me.ctrl_MunicipalityService.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_MunicipalityService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ctrl_MunicipalityService.Location = New System.Drawing.Point(0, 0)
        Me.ctrl_MunicipalityService.Name = "ctrl_MunicipalityService"
        Me.ctrl_MunicipalityService.Size = New System.Drawing.Size(600, 500)
        Me.ctrl_MunicipalityService.TabIndex = 8
        '
        'tab_SogojigyoServiceMinashi
        '
        Me.tab_SogojigyoServiceMinashi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_SogojigyoServiceMinashi.Location = New System.Drawing.Point(4, 42)
        Me.tab_SogojigyoServiceMinashi.Name = "tab_SogojigyoServiceMinashi"
        Me.tab_SogojigyoServiceMinashi.Size = New System.Drawing.Size(612, 504)
        Me.tab_SogojigyoServiceMinashi.TabIndex = 4
        Me.tab_SogojigyoServiceMinashi.Tag = "SogojigyoServiceMinashi"
        Me.tab_SogojigyoServiceMinashi.Text = "  総合事業(みなし) "
        '
        'tab_SogojigyoServiceAlone
        '
        Me.tab_SogojigyoServiceAlone.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_SogojigyoServiceAlone.Location = New System.Drawing.Point(4, 42)
        Me.tab_SogojigyoServiceAlone.Name = "tab_SogojigyoServiceAlone"
        Me.tab_SogojigyoServiceAlone.Size = New System.Drawing.Size(612, 504)
        Me.tab_SogojigyoServiceAlone.TabIndex = 5
        Me.tab_SogojigyoServiceAlone.Tag = "SogojigyoServiceAlone"
        Me.tab_SogojigyoServiceAlone.Text = "総合事業(独自)   "
        '
        'tab_SogojigyoServiceFixed
        '
        Me.tab_SogojigyoServiceFixed.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_SogojigyoServiceFixed.Location = New System.Drawing.Point(4, 42)
        Me.tab_SogojigyoServiceFixed.Name = "tab_SogojigyoServiceFixed"
        Me.tab_SogojigyoServiceFixed.Size = New System.Drawing.Size(612, 504)
        Me.tab_SogojigyoServiceFixed.TabIndex = 6
        Me.tab_SogojigyoServiceFixed.Tag = "SogojigyoServiceFixed"
        Me.tab_SogojigyoServiceFixed.Text = "総合事業(定率／定額)"
        '
        'tab_Service
        '
        Me.tab_Service.Controls.Add(Me.tab_CareService)
        Me.tab_Service.Controls.Add(Me.tab_PreservationService)
        Me.tab_Service.Controls.Add(Me.tab_CommunityService)
        Me.tab_Service.Controls.Add(Me.tab_MunicipalityService)
        Me.tab_Service.Controls.Add(Me.tab_SogojigyoServiceMinashi)
        Me.tab_Service.Controls.Add(Me.tab_SogojigyoServiceAlone)
        Me.tab_Service.Controls.Add(Me.tab_SogojigyoServiceFixed)
        Me.tab_Service.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tab_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.tab_Service.ItemSize = New System.Drawing.Size(96, 19)
        Me.tab_Service.Location = New System.Drawing.Point(436, 90)
        Me.tab_Service.Multiline = True
        Me.tab_Service.Name = "tab_Service"
        Me.tab_Service.SelectedIndex = 0
        Me.tab_Service.Size = New System.Drawing.Size(620, 550)
        Me.tab_Service.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tab_Service.TabIndex = 8
        '
        'tab_CareService
        '
        Me.tab_CareService.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_CareService.Controls.Add(Me.ctrl_CareService)
        Me.tab_CareService.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tab_CareService.Location = New System.Drawing.Point(4, 42)
        Me.tab_CareService.Name = "tab_CareService"
        Me.tab_CareService.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_CareService.Size = New System.Drawing.Size(612, 504)
        Me.tab_CareService.TabIndex = 0
        Me.tab_CareService.Tag = "CareService"
        Me.tab_CareService.Text = "介護サービス  "
        '
        'ctrl_CareService
        '
        Me.ctrl_CareService.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_CareService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ctrl_CareService.Location = New System.Drawing.Point(0, 0)
        Me.ctrl_CareService.Name = "ctrl_CareService"
        Me.ctrl_CareService.Size = New System.Drawing.Size(600, 500)
        Me.ctrl_CareService.TabIndex = 8
        '
        'lbl_TitleSansyou
        '
        Me.lbl_TitleSansyou.BackColor = System.Drawing.Color.Gray
        Me.lbl_TitleSansyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TitleSansyou.ForeColor = System.Drawing.Color.White
        Me.lbl_TitleSansyou.Image = CType(resources.GetObject("lbl_TitleSansyou.Image"), System.Drawing.Image)
        Me.lbl_TitleSansyou.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_TitleSansyou.Location = New System.Drawing.Point(10, 36)
        Me.lbl_TitleSansyou.Name = "lbl_TitleSansyou"
        Me.lbl_TitleSansyou.Size = New System.Drawing.Size(248, 34)
        Me.lbl_TitleSansyou.TabIndex = 78
        Me.lbl_TitleSansyou.Text = "   単位数マスタ登録"
        Me.lbl_TitleSansyou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_TitleSansyou.Visible = False
        '
        'lbl_Remarks
        '
        Me.lbl_Remarks.ForeColor = System.Drawing.Color.Red
        Me.lbl_Remarks.Location = New System.Drawing.Point(691, 31)
        Me.lbl_Remarks.Name = "lbl_Remarks"
        Me.lbl_Remarks.Size = New System.Drawing.Size(361, 56)
        Me.lbl_Remarks.TabIndex = 79
        Me.lbl_Remarks.Text = "参照モードで起動されたため、保存はできません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "マスタを編集するには、一旦画面を閉じ、" & _
            "メニュー画面から起動してください。"
        Me.lbl_Remarks.Visible = False
        '
        'ServiceMasterControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1064, 642)
        Me.Controls.Add(Me.lbl_Remarks)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Controls.Add(Me.spr_List)
        Me.Controls.Add(Me.tab_List)
        Me.Controls.Add(Me.btn_Left)
        Me.Controls.Add(Me.btn_Right)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.tab_Service)
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(Me.lbl_TitleSansyou)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ServiceMasterControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "簡易入力ソフト"
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_List.ResumeLayout(False)
        Me.tab_p_ServiceMaster.ResumeLayout(False)
        Me.tab_p_ServiceMaster.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tab_PreservationService.ResumeLayout(False)
        Me.tab_CommunityService.ResumeLayout(False)
        Me.tab_MunicipalityService.ResumeLayout(False)
        Me.tab_Service.ResumeLayout(False)
        Me.tab_CareService.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spr_List As System.Windows.Forms.DataGridView
    Friend WithEvents tab_List As System.Windows.Forms.GroupBox
    Friend WithEvents tab_p_ServiceMaster As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_InsNo As CustomControl.CustomComboBox
    Friend WithEvents ied_InsName As CustomControl.CustomTextBox
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents btn_Clear As System.Windows.Forms.Button
    Friend WithEvents lbl_InsName As System.Windows.Forms.Label
    Friend WithEvents lbl_InsNo As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tlb_sep_Sep As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbl_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_sep_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_Left As System.Windows.Forms.Button
    Friend WithEvents btn_Right As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tab_PreservationService As System.Windows.Forms.TabPage
    Friend WithEvents tab_CommunityService As System.Windows.Forms.TabPage
    Friend WithEvents tab_MunicipalityService As System.Windows.Forms.TabPage
    Friend WithEvents tab_SogojigyoServiceMinashi As System.Windows.Forms.TabPage
    Friend WithEvents tab_SogojigyoServiceAlone As System.Windows.Forms.TabPage
    Friend WithEvents tab_SogojigyoServiceFixed As System.Windows.Forms.TabPage
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents tab_Service As System.Windows.Forms.TabControl
    Friend WithEvents tab_CareService As System.Windows.Forms.TabPage
    Friend WithEvents tlb_sep_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ctrl_CareService As UI.SCR.CareServiceControl
    Friend WithEvents ctrl_PreventionService As UI.SCR.PreservationServiceControl
    Friend WithEvents ctrl_CommunityService As UI.SCR.CommunityServiceControl
    Friend WithEvents ctrl_MunicipalityService As UI.SCR.MunicipalityServiceControl
    Friend WithEvents tlb_btn_Manyuaru As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents lbl_TitleSansyou As System.Windows.Forms.Label
    Friend WithEvents lbl_Remarks As System.Windows.Forms.Label
    Friend WithEvents mnu_Manual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 特定処遇改善加算 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Fukusya As System.Windows.Forms.ToolBarButton
End Class
End Namespace
