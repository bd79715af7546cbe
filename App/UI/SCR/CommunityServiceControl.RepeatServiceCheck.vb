Imports Business.Master.TO
Imports Customer.Master.TO
Imports Oracle.Master.TO
Imports Oracle.Master.Dao
Imports Controller.Master
Imports Oracle.Ledger.Insurance.TO
Imports Oracle.Ledger.Insurance.Dao
Namespace UI.SCR
Partial Public Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    ''' <summary>
    ''' Check and Update Repeat Service
    ''' </summary>
    Private Sub CheckAndUpdateRepeatService(ByVal isNew As Boolean, ByVal isCopy As Boolean, ByVal dataModel As DataGridView)
        ' Get selected Service Kind
        Dim serviceKind As ServiceKind = GetSelectedServiceKind()
        ' Create Confirm Message
        ' Grid column 0 must hold the same "kind-code" format for the comparison below to find a
        ' match.
        Dim serviceKey As String = serviceKind.GetServiceKindCode() + "-" + ied_Code.Text
        'Check if add mode or copy mode
        If (isNew OrElse isCopy) Then
            ' Rows are scanned only in add or copy mode, so editing an existing service shows no
            ' message.
            Dim intRowCount As Integer = dataModel.RowCount
            For i As Integer = 0 To intRowCount - 1 Step 1
                ' get Service Kind and Service Code
                Dim serviceCode As String = dataModel.Rows.Item(i).Cells(0).Value.ToString
                ' ConvertDate and Check cell date 
                ' Start Date
                Dim sStartDateConv As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(i).Cells(1).Value.ToString, True)
                ' End Date
                Dim sEndDateConv As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(i).Cells(4).Value.ToString, False)
                ' Compare Data
                If serviceCode.Equals(serviceKey) Then
                    ' Each matching row that passes this check shows its own dialog.
                    If UIDataValidator.CheckServiceDateToMsg(idt_KikanStart, idt_KikanEnd, sStartDateConv, sEndDateConv) Then
                        'close the previous service at the month before the new start
                        Dim datePrev As DateTime = Util.DateUtil.ToDate(Util.DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True))
                        ' The existing service is closed one month before the new start, so a new
                        ' service starting in April closes the old one in March. Only the month is
                        ' shown, so the day is dropped.
                        datePrev = datePrev.AddMonths(-1)
                        Dim strJpPrevEndDateConv As String = Util.DateUtil.ToJapaneseMonth(datePrev.ToString("yyyyMMdd"))
                        ' The order must stay as is: {0} is the closing month and {1} is the
                        ' service key.
                        Dim arrsDateNew() As String = {strJpPrevEndDateConv, serviceKey, Util.DateUtil.ToJapaneseMonth(sStartDateConv)}
                        ' IK0007 = {0}までで、{1}を打ち切ります。
                        ' IK0007=Finished {1} in {0}.
                        MessageBoxViewer.ShowDialog("IK0007", arrsDateNew)
                    End If
                End If
            Next
        End If

    End Sub
End Class
End Namespace
