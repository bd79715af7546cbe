Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

''' <summary>
''' 数値を入力するテキストボックス（小数の桁数は TextFormat、符号は ValueSign で制限する）
''' </summary>
Public Class CustomNumber
    Inherits TextBox

    ''' <summary>
    ''' 表示書式（同じ値の名前は別名）
    ''' </summary>
    Public Enum DataFormat
        ''' <summary> 整数 </summary>
        Format0 = 0
        Number = 0
        Number0 = 0
        Target = 0
        COMMA = 0
        Kingaku = 0
        数値 = 0
        ''' <summary> 小数1桁 </summary>
        Format1 = 1
        [Decimal] = 1
        Number1 = 1
        Rate1 = 1
        Value = 1
        Percent = 1
    End Enum

    ''' <summary>
    ''' 符号（どの名前も正の値だけ。未設定なら負の値も入力できる）
    ''' </summary>
    Public Enum DataType
        Plus = 1
        PInteger = 1
        NumberOnly = 1
        正の値 = 1
    End Enum

    ''' <summary> 表示書式 </summary>
    Public Property TextFormat As DataFormat

    ''' <summary> 符号 </summary>
    Public Property ValueSign As DataType

    ''' <summary> 無効時の背景色 </summary>
    Public Property DisabledBackColor As Color

    ''' <summary> 表示用か </summary>
    Public Property IsHyouji As Boolean

    ''' <summary> 負の値の文字色 </summary>
    Public Property NegativeColor As Color

    ''' <summary> 負の値の文字色を使うか </summary>
    Public Property UseNegativeColor As Boolean

    ''' <summary>
    ''' 入力された値（空または数値でないときは 0）
    ''' </summary>
    Public ReadOnly Property Value As Decimal
        Get
            Dim result As Decimal
            Decimal.TryParse(Text, result)
            Return result
        End Get
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        If Not Char.IsControl(e.KeyChar) Then
            Dim pattern As String = "^" & If(ValueSign = DataType.Plus, "", "-?") & "[0-9]*" & If(TextFormat = DataFormat.Format1, "([.][0-9]?)?", "") & "$"
            Dim typed As String = Text.Remove(SelectionStart, SelectionLength).Insert(SelectionStart, e.KeyChar)
            e.Handled = Not Regex.IsMatch(typed, pattern)
        End If
        MyBase.OnKeyPress(e)
    End Sub

End Class
