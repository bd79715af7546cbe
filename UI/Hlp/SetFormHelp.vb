Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms
Imports Util.Info

Namespace Hlp

    ''' <summary>
    ''' 画面のマニュアル（html フォルダの「画面のクラス名.html」）を開くクラス
    ''' </summary>
    Public NotInheritable Class SetFormHelp

        ''' <summary>
        ''' The private constructor stops instances from being created.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' ヘルプメニューの項目に、その画面のマニュアルを開く処理を設定する
        ''' </summary>
        ''' <param name="form">画面</param>
        ''' <param name="helpMenu">ヘルプメニュー</param>
        Public Shared Sub SetFormHelp(ByVal form As Form, ByVal helpMenu As ToolStripMenuItem)
            ' Every item in the help menu gets the form's class name as its Tag and the same Click
            ' handler.
            For Each item As ToolStripItem In helpMenu.DropDownItems
                item.Tag = form.GetType().Name
                ' The name is read back from the clicked item's Tag, not captured, so a Tag
                ' changed later is the one used.
                AddHandler item.Click, Sub(sender As Object, e As EventArgs) DoManual(CStr(DirectCast(sender, ToolStripItem).Tag))
            Next
        End Sub

        ''' <summary>
        ''' マニュアルがあるときだけ項目を使えるようにする（ヘルプメニューを開くときに呼ぶ）
        ''' </summary>
        ''' <param name="item">マニュアルの項目</param>
        Public Shared Sub SetSubItem(ByVal item As ToolStripMenuItem)
            ' The item is enabled only if the manual file exists. Call this when the menu opens so
            ' files added or removed since then are seen.
            item.Enabled = File.Exists(GetManualPath(CStr(item.Tag)))
        End Sub

        ''' <summary>
        ''' 画面のマニュアルを開く（開くプログラムが無いときはエラーを表示する）
        ''' </summary>
        ''' <param name="name">画面のクラス名</param>
        Public Shared Sub DoManual(ByVal name As String)
            Try
                ' Windows 以外ではファイルをシェルで開けない（Mono は Win32Exception）ため、デスクトップの xdg-open に渡す
                If Environment.OSVersion.Platform <> PlatformID.Win32NT Then
                    ' The path is put in quotes so folders with spaces reach xdg-open as one
                    ' argument.
                    Process.Start("xdg-open", """" & GetManualPath(name) & """")
                    Exit Sub
                End If
                ' On Windows, the file name is given to the shell, which opens it with the program
                ' registered for .html.
                Process.Start(GetManualPath(name))
            Catch ex As Win32Exception
                ' Only Win32Exception is caught and shown. Other exceptions reach the caller.
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        End Sub

        ''' <summary>
        ''' マニュアルのファイルを取得する
        ''' </summary>
        Private Shared Function GetManualPath(ByVal name As String) As String
            ' The path is built by plain concatenation. For example, a form class named X gives
            ' the html directory followed by "X.html", so the directory value must end with a
            ' separator.
            Return ApplicationInfo.GetInstance().GetHtmlDirectory() & name & ".html"
        End Function

    End Class

End Namespace
