''' <summary>
''' Contract for the export (持出) flags of the office ledger, the master and the insurance
''' ledger, and for the import master selection date. Flags and the date are passed as String,
''' so any format check is left to callers or the implementation. Reads and single-table updates
''' take a connection. The combined office-ledger-and-master update takes a transaction, so the
''' caller decides when both flags are committed or rolled back together.
''' </summary>
Public Interface IAllSetDAO

    '******************************************************************************
    '机能：持出データ読み込み 事業所台帳：持出対象フラグ取得
    '引数：con         コネクション
    '返値：持出対象フラグ
    '作成：2013-03-25
    '******************************************************************************
    Function FindLimitOfficeLedgerUse(ByRef con As IDbConnection) As String

    '******************************************************************************
    '机能：持出データ読み込み マスタ：持出選択フラグ取得
    '引数：con         コネクション
    '返値：持出選択フラグ
    '作成：2013-03-25
    '******************************************************************************
    Function FindLimitMasterUse(ByRef con As IDbConnection) As String

    '******************************************************************************
    '機能：持出データ更新 事業所台帳：持出対象フラグ
    '引数：con          コネクション
    '   ：limitFlg     持出対象フラグ
    '返値：なし
    '作成：2013-03-25
    '******************************************************************************
    Sub UpdateOfficeLedgerUse(ByRef con As IDbConnection, ByVal limitFlg As String)

    '******************************************************************************
    '機能：持出データ更新 マスタ：持出選択フラグ
    '引数：con         コネクション
    '   ：limitFlg    持出選択フラグ
    '返値：なし
    '作成：2013-03-25
    '******************************************************************************
    Sub UpdateMasterUse(ByRef con As IDbConnection, ByVal limitFlg As String)
    '******************************************************************************
    '機能：持出データ更新 事業所台帳／マスタ：持出対象／選択フラグ
    '引数：tx          トランザクション
    '   ：limitFlg    持出選択フラグ
    '返値：なし
    '作成：2013-04-03
    '******************************************************************************
    Sub UpdateOfficeLedgerUseAndMasterUse(ByVal tx As IDbTransaction, ByVal limitFlg As String)

    '******************************************************************************
    '機能：インポート読み込み マスタ：インポートマスタ選択日付取得
    '引数：con         コネクション
    '返値：選択日付
    '作成：2013-04-09
    '******************************************************************************
    Function FindImportMasterSelect(ByRef con As IDbConnection) As String

    '******************************************************************************
    '機能：インポート更新 マスタ：インポートマスタ選択日付
    '引数：con         コネクション
    '   ：selectedYMD    選択日付
    '返値：なし
    '作成：2013-04-09
    '******************************************************************************
    Sub UpdateImportMaster(ByRef con As IDbConnection, ByVal selectedYMD As String)

    '******************************************************************************
    '機能：持出データ読み込み 証台帳：持出対象フラグ取得
    '引数：con         コネクション
    '返値：持出対象フラグ
    '作成：2014-07-18
    '******************************************************************************
    Function FindLimitInsuranceLedgerUse(ByRef con As IDbConnection) As String

    '******************************************************************************
    '機能：持出データ更新 証台帳：持出対象フラグ
    '引数：con          コネクション
    '   ：limitFlg     持出対象フラグ
    '返値：なし
    '作成：2013-03-25
    '******************************************************************************
    Sub UpdateInsuranceLedgerUse(ByRef con As IDbConnection, ByVal limitFlg As String)

End Interface
