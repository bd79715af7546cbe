' Modal warning dialog that shows the WK0050 resource message beside the system exclamation icon,
' with focus on btn_Syusei.
Imports System.Windows.Forms

Namespace UI.SCR
Public Class ServiceDaysWarningForm

    Public Sub New()
        InitializeComponent()
        Me.PictureBox1.Image = System.Drawing.SystemIcons.Exclamation.ToBitmap()
    End Sub
    Public Overloads Function ShowDialog(ByVal owner As Windows.Forms.IWin32Window) As Windows.Forms.DialogResult
        'メッセージ
        Dim MessageList(0) As String
        MessageList(0) = String.Empty
        Dim strMsg As String

        '確認メッセージ
        strMsg = Util.Resource.UIMessageResource.GetInstance().GetUIMessageOnly("WK0050", MessageList)
        'メッセージ設定
        txt_ServiceDaysMsg.Text = strMsg

        'フォーカス設定(修正するボタン)
        Me.ActiveControl = btn_Syusei
        ' Text and focus are set first because the base ShowDialog blocks until the form closes.
        Return MyBase.ShowDialog(owner)
    End Function
    Private Sub btn_Syusei_Click(sender As System.Object, e As System.EventArgs) Handles btn_Syusei.Click
        ' Both buttons only close the form, ending ShowDialog.
        Me.Close()
    End Sub

    Private Sub btn_Touroku_Click(sender As System.Object, e As System.EventArgs) Handles btn_Touroku.Click
        Me.Close()
    End Sub


End Class
End Namespace
