' Warns, when a service is being added new or copied, if the entered service already appears in
' the grid of registered services with the same insurance number and a date range that the
' validator flags against the entered period. Each matching row shows its own IK0007 dialog, and
' the loop never stops early.
Imports ServiceKind = Business.Master.TO.ServiceKind
Imports UI.Util

Namespace UI.SCR
Partial Public Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "private property"
    '新規・コピー時のみCheckAndUpdateRepeatServiceで重複サービスを確認する

    ''' <summary>重複サービスがないか確認する</summary>
    ''' <remarks>
    ''' CheckAndUpdateRepeatService
    ''' </remarks>
    Private Sub CheckAndUpdateRepeatService(ByVal isNew As Boolean, _
                                            ByVal isCopy As Boolean, _
                                            ByVal dataModel As DataGridView)
        Dim selectedKind As ServiceKind = Me.GetSelectedServiceKind
        Dim serviceitemcode As String = Me.ied_Code.Text
        ' The code joins the kind code and item code with a hyphen, e.g. kind "A1" and item "1234"
        ' give "A1-1234", the form compared against column 0.
        Dim serviceCode As String = selectedKind.GetServiceKindCode & "-" & serviceitemcode

        '重複サービスがないか確認する
        If isNew OrElse isCopy Then
            ' Columns are read by index: 0 code, 1 start, 4 end, 7 insurance number. Reordering
            ' the grid changes what is compared.
            For row As Integer = 0 To dataModel.RowCount - 1
                Dim dtServiceCode As String = dataModel.Rows(row).Cells(0).Value.ToString
                Dim dtServiceStart As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(row).Cells(1).Value.ToString, True)
                Dim dtServiceEnd As String = Util.DateUtil.ToDominicalDate(dataModel.Rows(row).Cells(4).Value.ToString, False)
                Dim dtInsuranceNo As String = dataModel.Rows(row).Cells(7).Value.ToString

                If dtServiceCode.Equals(serviceCode) AndAlso _
                        dtInsuranceNo.Equals(insuranceNo) AndAlso _
                    UIDataValidator.CheckServiceDateToMsg(Me.idt_KikanStart, Me.idt_KikanEnd, _
                        dtServiceStart, dtServiceEnd) Then
                    Dim serviceMonth As String
                    Dim returndate As Date
                    returndate = Util.DateUtil.ToDate(Util.DateUtil.ToDominicalDate(Me.idt_KikanStart.JapaneseDate, True))

                    ' This takes the month before the entered start, so a start in March yields
                    ' February for the message.
                    returndate = returndate.AddMonths(-1)
                    serviceMonth = Util.DateUtil.ToJapaneseMonth(returndate.ToString("yyyyMMdd"))
                    ' The dialog arguments are that earlier month, the service code and the start
                    ' month of the matching row.
                    Dim args() As String = New String() {serviceMonth, serviceCode, Util.DateUtil.ToJapaneseMonth(dtServiceStart)}
                    MessageBoxViewer.ShowDialog("IK0007", args)
                End If
            Next
        End If
    End Sub
#End Region
End Class
End Namespace
