' This partial user control keeps the service-type tab passed to its constructor. When it loads
' outside the designer, it fills its unit, count-limit-period and category data and the tooltip,
' and shows business errors in a dialog.
Imports Business.Master.TO
Namespace UI.SCR
Partial Public Class SogojigyoServiceControl
    Inherits System.Windows.Forms.UserControl

#Region " プロパティ "

    Dim regist As Boolean = False

    Private serviceNameMoto As String = String.Empty

    Public insuranceNo As String = String.Empty

    Dim dispMasterFlag As Boolean = False

    Dim isCopy As Boolean = False

#End Region

#Region " コンストラクタ "

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal sogojigyoTab As EnterpriseServiceType)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        ' Stored before init() so the value is already set when init() runs.
        Me.sogojigyoTab = sogojigyoTab
        init()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region

#Region "ロード時処理"

    ''' <summary>
    ''' コントロールロード時処理
    ''' </summary>
    ''' <param name="sender">処理オブジェクト</param>
    ''' <param name="e">イベントハンドル情報</param>
    Private Sub SogojigyoServiceControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Skips data loading when the control is opened in the designer.
        If Not Me.DesignMode Then

            Try

                ' This is init()'s second run per instance, after the constructor's call.
                init()
                '単位（時間単位）
                Me.SetCalcUnitData()
                '回数制限期間
                Me.SetKaisuuLmtTrmData()
                '区分
                SetKubunData()
                SettaisyousyaToolTip()

            Catch ex As Business.BusinessException

                ' Only BusinessException is caught; any other exception leaves the Load handler.
                Call MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End If
    End Sub


#End Region

End Class
End Namespace
