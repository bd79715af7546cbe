' Warns, when a service is new or copied, about grid rows for the same service whose period the
' validator flags against the entered period. For each such row it shows message IK0007 with the
' month before the entered start, the service key and the row's start month.
Imports Business.Master.TO
Imports Controller.Master
Imports UI
Imports Util
Imports Util.DateUtil

Namespace UI.SCR
Partial Public Class PreservationServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

#Region "利用サービス期間重複チェック処理"

    ''' <summary>
    ''' 利用サービス期間重複チェック処理
    ''' </summary>
    ''' <param name="isNew"></param>
    ''' <param name="isCopy"></param>
    ''' <param name="dataModel"></param>
    ''' <remarks></remarks>
    Private Sub CheckAndUpdateRepeatService(ByVal isNew As Boolean, ByVal isCopy As Boolean, ByVal dataModel As DataGridView)
        '変更前の情報を取得する
        Dim beforeService As ServiceKind = GetSelectedServiceKind()
        ' The key is kind code, hyphen, entered code, and must equal a row's first cell exactly
        ' for that row to be checked.
        Dim bfServeCode As String = ied_Code.Text
        'サービス項目のコード
        Dim strKey As String = beforeService.GetServiceKindCode() + "-" + bfServeCode

        ' In edit mode the whole check is skipped.
        If isNew OrElse isCopy Then
            ' 新規、複写の場合

            For i As Integer = 0 To dataModel.RowCount - 1
                Dim serviceCd As String = dataModel.Rows(i).Cells(0).Value.ToString()
                ' Cell 1 holds the row's start and cell 4 its end; both are converted to Western
                ' dates before the comparison.
                Dim serviceStartDate As String = DateUtil.ToDominicalDate(dataModel.Rows(i).Cells(1).Value.ToString(), True)
                Dim serviceEndDate As String = DateUtil.ToDominicalDate(dataModel.Rows(i).Cells(4).Value.ToString(), False)

                '期間チェック
                If serviceCd.Equals(strKey) AndAlso
                    UIDataValidator.CheckServiceDateToMsg(idt_KikanStart, idt_KikanEnd, serviceStartDate, serviceEndDate) Then

                    Dim beforeScheSyoki As String

                    '1か月前の月を求める
                    Dim lastmonthtmp As Date
                    lastmonthtmp = DateUtil.ToDate(DateUtil.ToDominicalDate(idt_KikanStart.JapaneseDate, True))
                    ' AddMonths clamps the day, so a start of March 31 gives February 28 or 29.
                    lastmonthtmp = lastmonthtmp.AddMonths(-1)


                    ' The date is formatted as yyyyMMdd because ToJapaneseMonth takes a date
                    ' string.
                    beforeScheSyoki = DateUtil.ToJapaneseMonth(lastmonthtmp.ToString("yyyyMMdd"))
                    '予定開始月を和暦の形でメッセージに表示します。
                    MessageBoxViewer.ShowDialog("IK0007", beforeScheSyoki, strKey, DateUtil.ToJapaneseMonth(serviceStartDate))
                End If
            Next

        End If
    End Sub
#End Region

End Class
End Namespace
