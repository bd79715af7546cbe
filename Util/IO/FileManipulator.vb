Imports System.IO
Imports System.Text

Namespace IO

    ''' <summary>
    ''' ファイルとフォルダを操作するクラス
    ''' </summary>
    ''' <remarks>作成するファイルの文字コードは Shift_JIS</remarks>
    Public NotInheritable Class FileManipulator

        Private Sub New()
        End Sub

        ''' <summary>
        ''' フォルダを作成する（既にあれば何もしない）
        ''' </summary>
        ''' <param name="folderPath">フォルダ</param>
        Public Shared Sub CreateFolder(ByVal folderPath As String)
            ' Also creates any missing parent folders; an existing folder is left as is without
            ' error.
            Directory.CreateDirectory(folderPath)
        End Sub

        ''' <summary>
        ''' フォルダを削除する
        ''' </summary>
        ''' <param name="folderPath">フォルダ</param>
        ''' <param name="recursive">True：中のファイルとフォルダも削除する</param>
        Public Shared Sub DeleteFolder(ByVal folderPath As String, ByVal recursive As Boolean)
            ' With recursive False, a folder that still has contents makes Directory.Delete throw
            ' IOException.
            Directory.Delete(folderPath, recursive)
        End Sub

        ''' <summary>
        ''' フォルダの中でパターンに合うファイルを探す
        ''' </summary>
        ''' <param name="folderPath">フォルダ</param>
        ''' <param name="pattern">ファイル名のパターン（例：*.csv）</param>
        ''' <returns>ファイルのパスの配列</returns>
        Public Shared Function FindFiles(ByVal folderPath As String, ByVal pattern As String) As String()
            ' Searches only the given folder, not its subfolders, and returns paths that include
            ' folderPath.
            Return Directory.GetFiles(folderPath, pattern)
        End Function

        ''' <summary>
        ''' ファイルをフォルダに移動する
        ''' </summary>
        ''' <param name="filePaths">ファイルのパスの配列</param>
        ''' <param name="folderPath">移動先のフォルダ</param>
        ''' <param name="overwrite">True：移動先の同じ名前のファイルを上書きする</param>
        Public Shared Sub MoveFiles(ByVal filePaths As String(), ByVal folderPath As String, ByVal overwrite As Boolean)
            ' Files are moved one by one with no rollback: if one fails, those before it stay
            ' moved.
            For Each filePath As String In filePaths
                Dim destination As String = Path.Combine(folderPath, Path.GetFileName(filePath))
                ' File.Move here cannot replace a file, so an existing target is deleted first;
                ' without overwrite an existing target makes File.Move throw IOException.
                If overwrite AndAlso File.Exists(destination) Then
                    File.Delete(destination)
                End If
                File.Move(filePath, destination)
            Next
        End Sub

        ''' <summary>
        ''' ファイルをフォルダにコピーする
        ''' </summary>
        ''' <param name="filePaths">ファイルのパスの配列</param>
        ''' <param name="folderPath">コピー先のフォルダ</param>
        ''' <param name="overwrite">True：コピー先の同じ名前のファイルを上書きする</param>
        Public Shared Sub CopyFiles(ByVal filePaths As String(), ByVal folderPath As String, ByVal overwrite As Boolean)
            For Each filePath As String In filePaths
                ' Keeps each file name; with overwrite False an existing target makes File.Copy
                ' throw IOException.
                File.Copy(filePath, Path.Combine(folderPath, Path.GetFileName(filePath)), overwrite)
            Next
        End Sub

        ''' <summary>
        ''' 文字列を Shift_JIS のファイルに書き出す
        ''' </summary>
        ''' <param name="filePath">ファイルのパス</param>
        ''' <param name="content">内容</param>
        ''' <param name="overwrite">True：同じ名前のファイルを上書きする</param>
        Public Shared Sub CreateFile(ByVal filePath As String, ByVal content As String, ByVal overwrite As Boolean)
            ' CreateNew throws IOException when the file exists; Create truncates it and writes
            ' from the start.
            Dim mode As FileMode = If(overwrite, FileMode.Create, FileMode.CreateNew)
            ' End Using closes the writer and with it the FileStream; Shift_JIS has no byte order
            ' mark, so none is written.
            Using writer As New StreamWriter(New FileStream(filePath, mode), Encoding.GetEncoding("Shift_JIS"))
                writer.Write(content)
            End Using
        End Sub

    End Class

End Namespace
