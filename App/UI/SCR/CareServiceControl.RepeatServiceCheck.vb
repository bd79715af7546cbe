' Warns when a care service being added or copied matches a grid row with the same service key and
' the validator flags its dates, showing message IK0007 for each such row.
Imports CustomControl
Imports Business.Master.TO
Imports Controller.Master
Imports UIBase
Imports Common.MasterDB

Namespace UI.SCR
Partial Public Class CareServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "Method Master"
    ''' <summary>
    ''' 利用サービス期間重複チェック処理
    ''' </summary>
    ''' <remarks>利用サービス期間重複チェック処理</remarks>
    Private Sub CheckAndUpdateRepeatService(ByVal isNew As Boolean, ByVal isCopy As Boolean, ByVal dataModel As DataGridView)
        Dim _serviceKind As ServiceKind = Me.GetSelectedServiceKind()
        Dim itemCode As String = Me.ied_Code.Text
        ' The key is the kind code, a hyphen and the item code, so kind "11" with item "1234"
        ' gives "11-1234", compared against column 0 of each row.
        Dim serviceKey As String = _serviceKind.GetServiceKindCode() + "-" + itemCode
        ' Edits of existing entries skip the check entirely.
        If isNew OrElse isCopy Then
            For i As Integer = 0 To dataModel.RowCount - 1
                Dim compareServiceDetailKey As String = dataModel.Rows(i).Cells(0).Value.ToString()
                ' Columns 1 and 4 hold each row's start and end; the Boolean argument differs
                ' between the start and end conversions.
                Dim compareServiceDetailStart As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(i).Cells(1).Value.ToString(), True)
                Dim compareServiceDetailEnd As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(i).Cells(4).Value.ToString(), False)

                If compareServiceDetailKey.Equals(serviceKey) Then
                    If UIDataValidator.CheckServiceDateToMsg(Me.idt_KikanStart, Me.idt_KikanEnd, compareServiceDetailStart, compareServiceDetailEnd) Then
                        Dim kitiEndDay As DateTime = Util.DateUtil.ToDate(Util.DateUtil.ToDominicalDate(Me.idt_KikanStart.JapaneseDate, True))
                        ' The first message parameter is the month before the new period starts,
                        ' so an April start yields March.
                        kitiEndDay = kitiEndDay.AddMonths(-1)
                        Dim kitiEndDayJapanese As String = Util.DateUtil.ToJapaneseMonth(kitiEndDay.ToString("yyyyMMdd"))
                        Dim msgParam As String() = New String(2) {}
                        msgParam(0) = kitiEndDayJapanese
                        msgParam(1) = serviceKey
                        msgParam(2) = Util.DateUtil.ToJapaneseMonth(compareServiceDetailStart)
                        ' A dialog opens for each flagged row, and nothing is returned.
                        MessageBoxViewer.ShowDialog("IK0007", msgParam)
                    End If
                End If
            Next
        End If
    End Sub
#End Region

End Class
End Namespace
