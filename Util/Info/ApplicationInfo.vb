Imports System.IO

Namespace Info

    ''' <summary>
    ''' プログラムのフォルダ構成を表すクラス
    ''' </summary>
    Public Class ApplicationInfo

        ''' <summary>
        ''' Created on first use of the class; the instance keeps no state, so every caller gets the
        ''' same folder answers.
        ''' </summary>
        Private Shared ReadOnly singleton As New ApplicationInfo()

        Private Sub New()
        End Sub

        ''' <summary>
        ''' 唯一のインスタンスを取得する
        ''' </summary>
        Public Shared Function GetInstance() As ApplicationInfo
            Return singleton
        End Function

        ''' <summary>
        ''' プログラムのフォルダの下のフォルダを区切り文字付きで返す
        ''' </summary>
        Private Function GetDirectory(ByVal name As String) As String
            ' A folder under BaseDirectory, the program's base folder, with the platform separator
            ' appended; the folder is neither created nor checked here.
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name) & Path.DirectorySeparatorChar
        End Function

        ''' <summary>
        ''' リソースフォルダを取得する
        ''' </summary>
        ''' <returns>区切り文字で終わるフォルダ</returns>
        Public Function GetResourcesDirectory() As String
            ' The trailing separator lets callers add a file name by plain concatenation.
            Return GetDirectory("Resources")
        End Function

        ''' <summary>
        ''' 画面マニュアル（HTML）のフォルダを取得する
        ''' </summary>
        ''' <returns>区切り文字で終わるフォルダ</returns>
        Public Function GetHtmlDirectory() As String
            Return GetDirectory("html")
        End Function

        ''' <summary>
        ''' 作業フォルダを取得する
        ''' </summary>
        ''' <returns>区切り文字で終わるフォルダ</returns>
        Public Function GetWorkDirectory() As String
            Return GetDirectory("Work")
        End Function

        ''' <summary>
        ''' データ送信フォルダを取得する
        ''' </summary>
        ''' <returns>区切り文字で終わるフォルダ</returns>
        Public Function GetDataSendDirectory() As String
            Return GetDirectory("DataSend")
        End Function

    End Class

End Namespace
