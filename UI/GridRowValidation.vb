Imports System.Windows.Forms

''' <summary>
''' 一覧の行が変わるときに、一覧の RowValidating の処理を Mono でも呼ぶクラス
''' </summary>
''' <remarks>
''' Mono の DataGridView は行が変わっても RowValidating を発生させず、列だけが変わっても RowLeave を発生させる。
''' そこで離れた行を覚えておき、別の行に入ったときに同じ処理を呼ぶ。キャンセルされたときは、一覧が移ったあとで
''' 元の行に戻すので、編集中の行が選ばれたままになる。
''' </remarks>
Public NotInheritable Class GridRowValidation

    ''' <summary>
    ''' The private constructor stops instances from being created. Only Attach is used.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Mono のときだけ、一覧に行の変更の確認を付ける
    ''' </summary>
    ''' <param name="grid">一覧</param>
    ''' <param name="validating">一覧の RowValidating の処理</param>
    ''' <param name="restore">元の行に戻したあとの処理（引数は元の行）</param>
    Public Shared Sub Attach(ByVal grid As DataGridView, ByVal validating As DataGridViewCellCancelEventHandler, ByVal restore As Action(Of Integer))
        ' Type.GetType("Mono.Runtime") is non-null only when running on Mono, so elsewhere the
        ' grid's own RowValidating is left alone.
        If Type.GetType("Mono.Runtime") Is Nothing Then
            Exit Sub
        End If
        ' leftRow is captured and shared by both handlers. -1 means "no row left since the last
        ' RowEnter".
        Dim leftRow As Integer = -1
        Dim rowLeave As DataGridViewCellEventHandler = Sub(sender As Object, e As DataGridViewCellEventArgs) leftRow = e.RowIndex
        AddHandler grid.RowLeave, rowLeave
        AddHandler grid.RowEnter,
            Sub(sender As Object, e As DataGridViewCellEventArgs)
                Dim row As Integer = leftRow
                ' The value is reset before validating, so each leave is checked at most once.
                leftRow = -1
                ' A column move within the same row raises RowLeave and RowEnter for one row, so
                ' it is skipped.
                If row = -1 OrElse row = e.RowIndex Then
                    Exit Sub
                End If
                ' The args name the row that was left, not the row being entered.
                Dim args As New DataGridViewCellCancelEventArgs(e.ColumnIndex, row)
                validating(sender, args)
                If args.Cancel Then
                    ' BeginInvoke waits until the grid finishes its current move, so setting
                    ' CurrentCell is not undone by that move.
                    grid.BeginInvoke(New MethodInvoker(Sub()
                                                           ' RowLeave is detached while moving back. Otherwise
                                                           ' the row being left would be recorded, and the
                                                           ' RowEnter for the original row would validate it
                                                           ' again.
                                                           RemoveHandler grid.RowLeave, rowLeave
                                                           grid.CurrentCell = grid.Rows(row).Cells(0)
                                                           AddHandler grid.RowLeave, rowLeave
                                                           restore(row)
                                                       End Sub))
                End If
            End Sub
    End Sub

End Class
