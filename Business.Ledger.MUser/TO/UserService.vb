#Region " Option declarations "
Option Explicit On
Option Strict On
#End Region

Namespace [TO]

    ''' <summary>
    ''' 利用者がサービスを受ける事業所を保持するクラス
    ''' </summary>
    Public Class UserService

        ''' <summary>事業所番号</summary>
        Private officeNo As String = String.Empty

        ''' <summary>
        ''' 事業所番号を取得します。
        ''' </summary>
        ''' <returns>事業所番号</returns>
        Public Function GetOfficeNo() As String
            ' This is an empty string until set, so a new UserService returns "" rather than
            ' Nothing.
            Return Me.officeNo
        End Function

        ''' <summary>
        ''' 事業所番号を設定します。
        ''' </summary>
        ''' <param name="officeNo">事業所番号</param>
        Public Sub SetOfficeNo(ByVal officeNo As String)
            ' Stored as given, with no trimming or format check.
            Me.officeNo = officeNo
        End Sub

    End Class

End Namespace
