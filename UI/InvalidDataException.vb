Imports System.Windows.Forms

''' <summary>
''' 画面の入力値が正しくないときにスローされる例外（メッセージコード、メッセージパラメータ、対象の項目を持つ）
''' </summary>
Public Class InvalidDataException
    Inherits Exception

    ''' <summary> メッセージコード </summary>
    Private ReadOnly code As String

    ''' <summary> メッセージパラメータ </summary>
    Private ReadOnly messageParams As String()

    ''' <summary> 対象の項目 </summary>
    Private ReadOnly target As Control

    ''' <summary>
    ''' This has no parameters and no target, so nothing is highlighted through this exception.
    ''' </summary>
    Public Sub New(ByVal code As String)
        Me.New(code, CType(Nothing, String()), Nothing)
    End Sub

    Public Sub New(ByVal code As String, ByVal target As Control)
        Me.New(code, CType(Nothing, String()), target)
    End Sub

    ''' <summary>
    ''' A single parameter is wrapped in a one-element array to fill {0}.
    ''' </summary>
    Public Sub New(ByVal code As String, ByVal param As String)
        Me.New(code, New String() {param}, Nothing)
    End Sub

    Public Sub New(ByVal code As String, ByVal params As String())
        Me.New(code, params, Nothing)
    End Sub

    ''' <summary>
    ''' The code is also passed as the base message, so Exception.Message holds the code, not the
    ''' message text.
    ''' </summary>
    Public Sub New(ByVal code As String, ByVal params As String(), ByVal target As Control)
        MyBase.New(code)
        Me.code = code
        Me.messageParams = params
        Me.target = target
    End Sub

    ''' <summary>
    ''' メッセージコードを取得する
    ''' </summary>
    Public Function GetCode() As String
        ' Callers look up the display text with this code.
        Return code
    End Function

    ''' <summary>
    ''' メッセージパラメータを取得する（無いときは Nothing）
    ''' </summary>
    Public Function GetParams() As String()
        ' This returns Nothing when built without parameters, so callers must allow for a null
        ' array.
        Return messageParams
    End Function

    ''' <summary>
    ''' 対象の項目を取得する（無いときは Nothing）
    ''' </summary>
    Public Function GetControl() As Control
        ' This returns Nothing when no control was given, so a caller that wants to focus the
        ' target must check first.
        Return target
    End Function

End Class
