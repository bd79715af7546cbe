Imports Business.Master.TO
Imports System.Windows.Forms
Imports System.Drawing

Namespace UI.SCR
    ''' <summary>
    ''' Contract between a service registration screen and its caller. The screen checks its data
    ''' and builds a CareService, and it switches among default, new, copy and update modes.
    ''' </summary>
    Public Interface IServiceRegister

        ''' <summary>
        ''' サービスの登録可能チェック
        ''' </summary>
        ''' <returns>
        ''' True - 登録可能
        ''' False - 登録不可
        ''' </returns>
        Function CanRegist() As Boolean

        ''' <summary>
        ''' サービスを組み立てる
        ''' </summary>
        ''' <returns>サービス</returns>
        Function AssembleCareService() As CareService

        ''' <summary>
        ''' サービス識別区分を取得する
        ''' </summary>
        ''' <returns>サービス識別区分</returns>
        Function GetServiceType() As ServiceType

        ''' <summary>
        ''' 画面のデフォルトモードを設定する
        ''' </summary>
        Sub SetDefaultMode()

        ''' <summary>
        ''' 画面の新規モードを設定する
        ''' </summary>
        Sub SetInsertMode()

        ''' <summary>
        ''' 画面の複写モードを設定する
        ''' </summary>
        Sub SetCopyMode()

        ''' <summary>
        ''' 画面の更新モードを設定する
        ''' </summary>
        Sub SetUpdateMode()

        ''' <summary>
        ''' グループ登録欄をクリアする
        ''' </summary>
        Sub ClearGrpTouroku()

        ''' <summary>
        ''' 画面データをチェックする
        ''' </summary>
        ''' <param name="isNew">新規登録かどうか</param>
        ''' <param name="editting">更新かどうか</param>
        ''' <param name="isCopy">複写かどうか</param>
        ''' <param name="dataModel">単位数マスタ一覧のグリッド</param>
        Sub CheckData(ByVal isNew As Boolean, ByVal editting As Boolean, ByVal isCopy As Boolean, ByVal dataModel As DataGridView)

        ''' <summary>
        ''' 画面全体の背景色を設定する
        ''' </summary>
        ''' <param name="color">背景色</param>
        Sub SetAllControlBackColor(ByVal color As Color)

        ''' <summary>
        ''' サービス種類関連データを設定する
        ''' </summary>
        Sub SetServiceKindData()

        ''' <summary>
        ''' Fills the screen from an existing CareService, the reverse direction of
        ''' AssembleCareService.
        ''' </summary>
        Sub SetService(service As CareService, strIsRef As Boolean, isCopyFlag As Boolean)

    End Interface
End Namespace
