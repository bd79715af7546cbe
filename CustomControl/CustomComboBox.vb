Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' 項目ごとにコードなどの値（SubItems：項目の位置 → 値）を持つコンボボックス
''' </summary>
Public Class CustomComboBox
    Inherits ComboBox

    ''' <summary>
    ''' 空白の可否（どの名前も半角・全角の空白を入力できる）
    ''' </summary>
    Public Enum DataType
        ''' <summary>
        ''' Every name has the value 0, so any name chosen for AllowSpace compares equal to the
        ''' others. OnKeyPress always passes True for spaces whatever this property holds.
        ''' </summary>
        Both = 0
        ALL = 0
        Hankaku_Zenkaku = 0
        Kigou = 0
        範囲 = 0
    End Enum

    ''' <summary> 項目の位置ごとの値 </summary>
    Public Property SubItems As New Dictionary(Of Integer, Object)

    ''' <summary> 空白の可否 </summary>
    Public Property AllowSpace As DataType

    ''' <summary> 枠の色 </summary>
    Public Property BorderColor As Color

    ''' <summary> 直接入力するときの入力書式（InputFormat を参照） </summary>
    Public Property ComFormat As String

    ''' <summary>
    ''' 項目と値をすべて消す
    ''' </summary>
    Public Sub Clear()
        ' Items and SubItems are cleared together so that no value stays keyed to a position that
        ' no longer exists.
        Items.Clear()
        SubItems.Clear()
    End Sub

    ''' <summary>
    ''' 指定した位置の項目と値を消し、残りの値を新しい位置に付け替える
    ''' </summary>
    ''' <param name="indexes">消す項目の位置</param>
    Public Sub Remove(ByVal indexes As IList)
        ' SubItems is rebuilt with shifted keys. For example, with values at positions 0, 2 and 3
        ' and indexes {1}, the map becomes 0→0, 1→(old 2), 2→(old 3).
        Dim values As New Dictionary(Of Integer, Object)
        Dim removed As Integer = 0
        For i As Integer = 0 To Items.Count - 1
            If indexes.Contains(i) Then
                removed += 1
            ElseIf SubItems.ContainsKey(i) Then
                values.Add(i - removed, SubItems(i))
            End If
        Next
        ' The map is replaced before the items are removed, because the loop above needs the old
        ' Items.Count and the old positions.
        SubItems = values
        ' Items are removed from the back, so each RemoveAt leaves the positions still to be
        ' checked unchanged.
        For i As Integer = Items.Count - 1 To 0 Step -1
            If indexes.Contains(i) Then Items.RemoveAt(i)
        Next
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' Control characters such as Backspace always pass. Other characters are checked against
        ' ComFormat with spaces allowed.
        If Not Char.IsControl(e.KeyChar) AndAlso Not IsAllowed(e.KeyChar, ComFormat, True) Then e.Handled = True
        MyBase.OnKeyPress(e)
    End Sub

End Class
