Imports System.Reflection
Imports System.Windows.Forms

''' <summary>Mouse clicks on a screen's list, for the screen tests.</summary>
Public Module GridClick

    ''' <summary>Clicks a list row (its second cell) as the mouse does: the list takes the focus, then the press.</summary>
    Public Sub ClickRow(ByVal list As DataGridView, ByVal row As Integer)
        list.FindForm().ActiveControl = list
        Dim cell As Drawing.Rectangle = list.GetCellDisplayRectangle(1, row, False)
        GetType(DataGridView).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(list, New Object() {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0)})
        Application.DoEvents()
    End Sub

End Module
