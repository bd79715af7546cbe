Namespace UI.SCR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommunityServiceListForm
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbl_Header = New System.Windows.Forms.Label()
        Me.grp_ServiceList = New System.Windows.Forms.GroupBox()
        Me.lbl_ServiceKind = New System.Windows.Forms.Label()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.chk_ShowAll = New System.Windows.Forms.CheckBox()
        Me.spr_ServiceList = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Header
        '
        Me.lbl_Header.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Header.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header.Location = New System.Drawing.Point(11, 16)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Size = New System.Drawing.Size(100, 30)
        Me.lbl_Header.TabIndex = 10
        Me.lbl_Header.Text = "サービス種類"
        Me.lbl_Header.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_ServiceList
        '
        Me.grp_ServiceList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_ServiceList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_ServiceList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_ServiceList.Location = New System.Drawing.Point(10, 80)
        Me.grp_ServiceList.Name = "grp_ServiceList"
        Me.grp_ServiceList.Size = New System.Drawing.Size(522, 341)
        Me.grp_ServiceList.TabIndex = 9
        Me.grp_ServiceList.TabStop = False
        Me.grp_ServiceList.Text = "サービス一覧"
        '
        'lbl_ServiceKind
        '
        Me.lbl_ServiceKind.BackColor = System.Drawing.Color.NavajoWhite
        Me.lbl_ServiceKind.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceKind.Location = New System.Drawing.Point(112, 16)
        Me.lbl_ServiceKind.Name = "lbl_ServiceKind"
        Me.lbl_ServiceKind.Size = New System.Drawing.Size(231, 30)
        Me.lbl_ServiceKind.TabIndex = 8
        Me.lbl_ServiceKind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(419, 429)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btn_Cancel.TabIndex = 4
        Me.btn_Cancel.Text = "キャンセル"
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(313, 429)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 3
        Me.btn_Kakutei.Text = "確定"
        '
        'chk_ShowAll
        '
        Me.chk_ShowAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_ShowAll.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chk_ShowAll.ForeColor = System.Drawing.Color.Black
        Me.chk_ShowAll.Location = New System.Drawing.Point(12, 54)
        Me.chk_ShowAll.Name = "chk_ShowAll"
        Me.chk_ShowAll.Size = New System.Drawing.Size(236, 20)
        Me.chk_ShowAll.TabIndex = 2
        Me.chk_ShowAll.Text = "過去分のサービスを表示する"
        Me.chk_ShowAll.UseVisualStyleBackColor = False
        '
        'spr_ServiceList
        '
        Me.spr_ServiceList.AllowUserToAddRows = False
        Me.spr_ServiceList.AllowUserToDeleteRows = False
        Me.spr_ServiceList.AllowUserToResizeColumns = False
        Me.spr_ServiceList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_ServiceList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.spr_ServiceList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_ServiceList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_ServiceList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.spr_ServiceList.ColumnHeadersHeight = 22
        Me.spr_ServiceList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_ServiceList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.spr_ServiceList.EnableHeadersVisualStyles = False
        Me.spr_ServiceList.Location = New System.Drawing.Point(16, 103)
        Me.spr_ServiceList.MultiSelect = False
        Me.spr_ServiceList.Name = "spr_ServiceList"
        Me.spr_ServiceList.ReadOnly = True
        Me.spr_ServiceList.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_ServiceList.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.spr_ServiceList.RowTemplate.Height = 21
        Me.spr_ServiceList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_ServiceList.Size = New System.Drawing.Size(510, 302)
        Me.spr_ServiceList.StandardTab = True
        Me.spr_ServiceList.TabIndex = 1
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
        Me.Column3.Width = 400
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Visible = False
        '
        'CommunityServiceListForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(544, 464)
        Me.ControlBox = False
        Me.Controls.Add(Me.spr_ServiceList)
        Me.Controls.Add(Me.chk_ShowAll)
        Me.Controls.Add(Me.lbl_Header)
        Me.Controls.Add(Me.grp_ServiceList)
        Me.Controls.Add(Me.lbl_ServiceKind)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CommunityServiceListForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "サービス一覧"
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents grp_ServiceList As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_ServiceKind As System.Windows.Forms.Label
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents chk_ShowAll As System.Windows.Forms.CheckBox
    Friend WithEvents spr_ServiceList As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
