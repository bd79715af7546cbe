''' <summary>
''' メッセージコード（UIMessages.xml の message の code）の定数
''' </summary>
Public NotInheritable Class ResourceHandler

    ''' <summary>
    ''' Never instantiated; the class only groups the nested message-code classes.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' システムメッセージ
    ''' </summary>
    Public NotInheritable Class SysMessage

        ''' <summary>
        ''' Private as well, so SysMessage serves purely as a grouping level.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' ビジネス層のエラーメッセージ
        ''' </summary>
        Public NotInheritable Class E_KB

            ''' <summary>
            ''' Const values are copied into calling code at build time, so other assemblies need a
            ''' rebuild after a value changes.
            ''' </summary>
            Private Sub New()
            End Sub

            ''' <summary>保険者情報を取得できない</summary>
            Public Const NOT_FOUND_INSURANCE As String = "EKB002"
            ''' <summary>保険者情報を登録できない</summary>
            Public Const REGIST_INSURANCE As String = "EKB003"
            ''' <summary>保険者情報を更新できない</summary>
            Public Const MODIFY_INSURANCE As String = "EKB004"
            ''' <summary>保険者の地域区分別単価を取得できない</summary>
            Public Const NOT_FOUND_INSURANCE_AREAPRICE As String = "EKB005"

        End Class

    End Class

End Class
