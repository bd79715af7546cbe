Namespace UI.SCR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServiceDaysWarningForm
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_Syusei = New System.Windows.Forms.Button()
        Me.btn_Touroku = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txt_ServiceDaysMsg = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label1.Location = New System.Drawing.Point(-3, 212)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(477, 58)
        Me.Label1.TabIndex = 0
        '
        'btn_Syusei
        '
        Me.btn_Syusei.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Syusei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Syusei.Location = New System.Drawing.Point(352, 225)
        Me.btn_Syusei.Name = "btn_Syusei"
        Me.btn_Syusei.Size = New System.Drawing.Size(110, 33)
        Me.btn_Syusei.TabIndex = 1
        Me.btn_Syusei.Text = "修正する"
        Me.btn_Syusei.UseVisualStyleBackColor = False
        '
        'btn_Touroku
        '
        Me.btn_Touroku.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Touroku.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Touroku.Location = New System.Drawing.Point(12, 225)
        Me.btn_Touroku.Name = "btn_Touroku"
        Me.btn_Touroku.Size = New System.Drawing.Size(110, 33)
        Me.btn_Touroku.TabIndex = 2
        Me.btn_Touroku.Text = "このまま登録する"
        Me.btn_Touroku.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(23, 31)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'txt_ServiceDaysMsg
        '
        Me.txt_ServiceDaysMsg.BackColor = System.Drawing.Color.White
        Me.txt_ServiceDaysMsg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_ServiceDaysMsg.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ServiceDaysMsg.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ServiceDaysMsg.Location = New System.Drawing.Point(61, 31)
        Me.txt_ServiceDaysMsg.MaxLength = 14
        Me.txt_ServiceDaysMsg.Multiline = True
        Me.txt_ServiceDaysMsg.Name = "txt_ServiceDaysMsg"
        Me.txt_ServiceDaysMsg.ReadOnly = True
        Me.txt_ServiceDaysMsg.Size = New System.Drawing.Size(387, 168)
        Me.txt_ServiceDaysMsg.TabIndex = 0
        Me.txt_ServiceDaysMsg.TabStop = False
        '
        'ServiceDaysWarningForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btn_Syusei
        Me.ClientSize = New System.Drawing.Size(474, 271)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txt_ServiceDaysMsg)
        Me.Controls.Add(Me.btn_Touroku)
        Me.Controls.Add(Me.btn_Syusei)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ServiceDaysWarningForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "警告"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_Syusei As System.Windows.Forms.Button
    Friend WithEvents btn_Touroku As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txt_ServiceDaysMsg As System.Windows.Forms.TextBox
End Class
End Namespace
