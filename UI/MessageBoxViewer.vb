Imports System.Windows.Forms
Imports Util.Resource

''' <summary>
''' UIメッセージをメッセージボックスで表示するクラス
''' </summary>
Public NotInheritable Class MessageBoxViewer

    ''' <summary>
    ''' The private constructor stops instances from being created.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' メッセージコードのメッセージを、その定義のタイトル・ボタン・アイコン・既定のボタンで表示する
    ''' </summary>
    ''' <param name="code">メッセージコード</param>
    ''' <param name="params">メッセージパラメータ（{0}, {1}, ... に入る）</param>
    ''' <returns>押されたボタン</returns>
    Public Shared Function ShowDialog(ByVal code As String, ByVal ParamArray params As String()) As DialogResult
        ' The resource supplies the text with the parameters filled in, and also the title,
        ' buttons, icon and default button for the code.
        Dim message As UIMessage = UIMessageResource.GetInstance().GetUIMessage(code, params)
        ' The caller gets the clicked button and can branch on Yes/No or OK/Cancel.
        Return MessageBox.Show(message.GetMessage(), message.GetTitle(), message.GetButtons(), message.GetIcon(), message.GetDefaultButton())
    End Function

    ''' <summary>
    ''' 例外のメッセージをエラーとして表示する
    ''' </summary>
    ''' <param name="ex">例外</param>
    Public Shared Sub ShowErrorDialog(ByVal ex As Exception)
        ' The title and the single OK button are fixed. Only the exception's Message is shown, so
        ' an InvalidDataException would show its code.
        MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Class
