Imports System.IO

Namespace Logger

    ''' <summary>
    ''' 例外をログファイル（プログラムのフォルダの Error.log）に書き出すクラス
    ''' </summary>
    Public NotInheritable Class LogUtil

        ''' <summary>
        ''' One lock for the whole process, so concurrent calls do not interleave their appends to
        ''' Error.log.
        ''' </summary>
        Private Shared ReadOnly lockObject As New Object()

        Private Sub New()
        End Sub

        ''' <summary>
        ''' 例外をログに書き出す
        ''' </summary>
        ''' <param name="ex">例外</param>
        Public Shared Sub WriteLog(ByVal ex As Exception)
            WriteLog(ex, Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 例外と付加情報をログに書き出す
        ''' </summary>
        ''' <param name="ex">例外</param>
        ''' <param name="info">付加情報（メッセージ、SQL 等）</param>
        Public Shared Sub WriteLog(ByVal ex As Exception, ByVal info As String)
            WriteLog(ex, info, Nothing)
        End Sub

        ''' <summary>
        ''' 例外と対象オブジェクトをログに書き出す
        ''' </summary>
        ''' <param name="ex">例外</param>
        ''' <param name="target">対象オブジェクト</param>
        Public Shared Sub WriteLog(ByVal ex As Exception, ByVal target As Object)
            ' A call with a String argument picks the String overload above; this one receives
            ' other types, and strings only when typed as Object.
            WriteLog(ex, Nothing, target)
        End Sub

        ''' <summary>
        ''' 例外、SQL とパラメータをログに書き出す
        ''' </summary>
        ''' <param name="ex">例外</param>
        ''' <param name="sql">SQL</param>
        ''' <param name="target">パラメータ（文字列、文字列の配列、TO）</param>
        Public Shared Sub WriteLog(ByVal ex As Exception, ByVal sql As String, ByVal target As Object)
            Dim text As New System.Text.StringBuilder()
            ' Each entry starts with local time, the exception's full type name and its message on
            ' one line.
            text.AppendLine(DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & ex.GetType().FullName & ": " & ex.Message)
            If sql IsNot Nothing Then text.AppendLine(sql)
            ' String arrays are joined with ", "; other objects use ToString, which prints the
            ' type name unless overridden.
            If TypeOf target Is String() Then
                text.AppendLine(String.Join(", ", CType(target, String())))
            ElseIf target IsNot Nothing Then
                text.AppendLine(target.ToString())
            End If
            ' An exception that was never thrown has no stack trace, which leaves just a blank
            ' line.
            text.AppendLine(ex.StackTrace)
            SyncLock lockObject
                ' Creates the file if missing and appends to it; a write failure propagates to the
                ' caller.
                File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Error.log"), text.ToString())
            End SyncLock
        End Sub

    End Class

End Namespace
