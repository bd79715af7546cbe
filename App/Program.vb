''' <summary>
''' プログラムの開始
''' </summary>
''' <remarks>
''' 引数なし：単位数マスタ画面（UI.SCR.ServiceMasterControl）を開く。
''' 引数 PublicExpenseMaster：公費マスタ画面（UI.Master.PublicExpenseMasterControl）を開く。
''' 画面が閉じるときに通知を受けて、プログラムを終える。メニューとログインは無い。
''' </remarks>
Module Program

    ''' <summary>
    ''' 画面が閉じるときの通知を受けて、プログラムを終えるオブザーバー
    ''' </summary>
    Private Class ClosingObserver
        Implements UI.IUIObserver

        Public Sub Update() Implements UI.IUIObserver.Update
            ' Application.Run gets no form, so this ExitThread call is what ends its message loop
            ' and the program when a screen closes.
            Application.ExitThread()
        End Sub

    End Class

    ''' <summary>
    ''' プログラムの開始点
    ''' </summary>
    ''' <param name="args">コマンドライン引数</param>
    <STAThread()>
    Public Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Dim observer As New ClosingObserver()
        ' The first argument must match exactly, including case; any other argument, or none,
        ' opens the unit master screen instead.
        If args.Length > 0 AndAlso args(0).Equals("PublicExpenseMaster") Then
            Dim screen As New UI.Master.PublicExpenseMasterControl()
            screen.Show(observer)
        Else
            Dim screen As New UI.SCR.ServiceMasterControl()
            screen.Show(observer, New UI.CommonInfo(), Nothing)
        End If
        ' Starts the message loop with no main form, and the shown screen runs inside it.
        Application.Run()
    End Sub

End Module
