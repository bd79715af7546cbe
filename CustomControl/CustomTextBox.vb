Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' 入力書式（Format）と空白の可否（AllowSpace）で入力を制限するテキストボックス
''' </summary>
Public Class CustomTextBox
    Inherits TextBox

    ''' <summary>
    ''' 空白の可否（同じ値の名前は別名）
    ''' </summary>
    Public Enum DataType
        ''' <summary> 空白を入力できない </summary>
        [Nothing] = 0
        なし = 0
        ''' <summary>
        ''' All names with the value 0 mean spaces are rejected.
        ''' </summary>
        AlphaNum = 0
        Hankaku_Eisuu = 0
        Number = 0
        ''' <summary> 半角・全角の空白を入力できる </summary>
        Both = 1
        ''' <summary>
        ''' Only the value 1 allows spaces. OnKeyPress compares against Both, so any alias of 1 has
        ''' the same effect.
        ''' </summary>
        ALL = 1
        全て = 1
        Kigou = 1
        Hankaku_Zenkaku = 1
    End Enum

    ''' <summary> 空白の可否 </summary>
    Public Property AllowSpace As DataType

    ''' <summary> 半角ハイフン（-）を入力できるか </summary>
    Public Property Canhyphen As Boolean

    ''' <summary> 無効時の背景色 </summary>
    Public Property DisabledBackColor As Color

    ''' <summary> 入力書式（InputFormat を参照。全角だけの書式では、半角の入力を全角にする） </summary>
    Public Property Format As String

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        If Not Char.IsControl(e.KeyChar) Then
            ' The hyphen is rejected before the format is checked, so even a format that admits
            ' half-width characters cannot take '-' unless Canhyphen is True.
            If e.KeyChar = "-"c AndAlso Not Canhyphen Then
                e.Handled = True
            Else
                ' Only the exact format "Ｚ" converts. The character is widened before the check,
                ' so typing "a" inserts "ａ", which the "Ｚ" format accepts.
                If Format = "Ｚ" Then e.KeyChar = ToWide(e.KeyChar)
                ' Spaces pass only when AllowSpace equals 1.
                e.Handled = Not IsAllowed(e.KeyChar, Format, AllowSpace = DataType.Both)
            End If
        End If
        MyBase.OnKeyPress(e)
    End Sub

End Class
