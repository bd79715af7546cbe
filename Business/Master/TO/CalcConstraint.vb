Namespace Master.TO

    ''' <summary>
    ''' サービスの算定制約を表します。
    ''' </summary>
    Public Class CalcConstraint
        ''' <summary>ターミナルケア体制</summary>
        Private terminalCareSystem As String = String.Empty

        ''' <summary>ターミナルケア体制を取得します。</summary>
        Public Function GetTerminalCareSystem() As String
            Return Me.terminalCareSystem
        End Function

        ''' <summary>ターミナルケア体制を設定します。</summary>
        Public Sub SetTerminalCareSystem(ByVal terminalCareSystem As String)
            ' Nothing is stored as String.Empty, so like the field's initial value, the getter
            ' never returns Nothing.
            Me.terminalCareSystem = If(terminalCareSystem, String.Empty)
        End Sub

    End Class

End Namespace
