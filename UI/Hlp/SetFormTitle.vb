Namespace Hlp

    ''' <summary>
    ''' 画面のタイトルを組み立てるクラス
    ''' </summary>
    Public NotInheritable Class SetFormTitle

        ''' <summary>
        ''' The private constructor stops instances from being created.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' タイトルを取得する（参照モードでは末尾に（参照）を付ける）
        ''' </summary>
        ''' <param name="info">画面名と参照モードを持つ共通情報</param>
        Public Shared Function SetTitle(ByVal info As CommonInfo) As String
            Return "簡易入力ソフト　" & info.GamenName & If(info.IsReference, "（参照）", String.Empty)
        End Function

    End Class

End Namespace
