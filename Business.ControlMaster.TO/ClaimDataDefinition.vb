''' <summary>
''' 請求データ情報クラス
''' </summary>
''' <remarks></remarks>
Public Class ClaimDataDefinition

#Region "定数定義（レコード編集用：固定項目）"

    ''' <summary>
    ''' 交換情報識別番号(請求)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const InvoiceCode As String = "7111"

    ''' <summary>
    ''' 交換情報識別番号(給付)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const BenefitCode As String = "8121"

    ''' <summary>
    ''' 交換情報識別番号(再審査)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const ReexaminationCode As String = "71B1"

    ''' <summary>
    ''' 交換情報識別番号(総合事業)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const EnterpriseCode As String = "7113"

    ''' <summary>
    ''' 未送信月
    ''' </summary>
    ''' <remarks></remarks>
    Public Const UntransmissionMonth As String = "999999"

    ''' <summary>
    ''' 識別番号（ヘッダ用）
    ''' </summary>
    ''' <remarks></remarks>
    Public Const HeaderInvoiceCode As String = "711"

    ''' <summary>
    ''' 識別番号（ヘッダ用）
    ''' </summary>
    ''' <remarks></remarks>
    Public Const HeaderBenefitCode As String = "821"

    ''' <summary>
    ''' 識別番号（ヘッダ用）
    ''' </summary>
    ''' <remarks></remarks>
    Public Const HeaderReexaminationCode As String = "71B"

    ''' <summary>
    ''' 識別番号（ヘッダ用）
    ''' </summary>
    ''' <remarks></remarks>
    Public Const HeaderEnterpriseCode As String = "71R"

    ''' <summary>
    ''' 福祉事務所番号
    ''' </summary>
    ''' <remarks></remarks>
    Public Const WelfareOfficeNo As String = "0"

    ''' <summary>
    ''' 保険者番号
    ''' </summary>
    ''' <remarks></remarks>
    Public Const InsuranceNo As String = "000000"

    ''' <summary>
    ''' 行政区番号
    ''' </summary>
    ''' <remarks></remarks>
    Public Const AdministrativeDivisionsNo As String = "00"

    ''' <summary>
    ''' ファイル管理番号
    ''' </summary>
    ''' <remarks></remarks>
    Public Const FileManagementNo As String = "0"

    ''' <summary>
    ''' レコード種別コード（ヘッダ）
    ''' </summary>
    ''' <remarks></remarks>
    Public Const RecordTypeHeader As String = "1"

    ''' <summary>
    ''' レコード種別コード（データ）
    ''' </summary>
    ''' <remarks></remarks>
    Public Const RecordTypeData As String = "2"

    ''' <summary>
    ''' レコード種別コード（フッタ）
    ''' </summary>
    ''' <remarks></remarks>
    Public Const RecordTypeFooter As String = "3"

    ''' <summary>
    ''' 請求名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const InvoiceName As String = "請求"

    ''' <summary>
    ''' 給付名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const BenefitName As String = "給付"

    ''' <summary>
    ''' 再審査名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const ReexaminationName As String = "再審"

    ''' <summary>
    ''' 総合事業名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const EnterpriseName As String = "総合"

    ''' <summary>
    ''' 巻連番号
    ''' </summary>
    ''' <remarks></remarks>
    Public Const VolumeSequentialNo As String = "0"

    ''' <summary>
    ''' 保険種別コード（介護）
    ''' </summary>
    ''' <remarks></remarks>
    Public Const InsuranceAccordingNo As String = "00"

#End Region

#Region "定数定義（ファイル生成処理用）"

    ''' <summary>保険種別</summary>
    ''' <remarks></remarks>
    Public Const PublicAssistanceAccordingNo As String = "12"

#End Region

#Region "定数定義（ファイル連携用）"

    ''' <summary>識別番号（請求）</summary>
    ''' <remarks></remarks>
    Public Const ClaimFileHeaderInvoice As String = "SE"

    ''' <summary>識別番号（給付）</summary>
    ''' <remarks></remarks>
    Public Const ClaimFileHeaderBenefit As String = "KY"

    ''' <summary>識別番号（再審査）</summary>
    ''' <remarks></remarks>
    Public Const ClaimFileHeaderReexamination As String = "SA"

    ''' <summary>識別番号（総合事業総合）</summary>
    ''' <remarks></remarks>
    Public Const ClaimFileHeaderEnterprise As String = "SO"

#End Region

    ''' <summary>
    ''' 交換情報識別番号から請求名称(請求\給付\再審査)を返すメソッド
    ''' </summary>
    ''' <param name="exchangeInfoIdentificationNo">交換情報識別番号</param>
    ''' <returns>請求名称(請求\給付\再審査)</returns>
    ''' <remarks></remarks>
    Public Shared Function GetExchangeInfoIdentificationName(exchangeInfoIdentificationNo As String) As String

        ' The argument must exactly match one of the four exchange identifiers. ReexaminationCode
        ' "71B1" contains a letter, so these codes must stay strings and cannot be compared as
        ' numbers.
        Select Case exchangeInfoIdentificationNo

            ' Shared and stateless: the result depends only on the argument.
            Case Business.ControlMaster.TO.ClaimDataDefinition.InvoiceCode '請求の場合
                Return Business.ControlMaster.TO.ClaimDataDefinition.InvoiceName

            Case Business.ControlMaster.TO.ClaimDataDefinition.BenefitCode '給付の場合
                Return Business.ControlMaster.TO.ClaimDataDefinition.BenefitName

            ' The re-examination name is the two-character 再審, so all four returned names are two
            ' characters long.
            Case Business.ControlMaster.TO.ClaimDataDefinition.ReexaminationCode '再審査の場合
                Return Business.ControlMaster.TO.ClaimDataDefinition.ReexaminationName

            ' The header codes (7111→711, 8121→821, 71B1→71B, 7113→71R) cannot be derived by
            ' truncation: 8121 and 7113 do not keep their first three characters.
            Case Business.ControlMaster.TO.ClaimDataDefinition.EnterpriseCode '総合事業総合の場合
                Return Business.ControlMaster.TO.ClaimDataDefinition.EnterpriseName

            ' Any other value, including an empty string or Nothing (which VB compares as empty),
            ' returns String.Empty rather than throwing. Callers must treat an empty result as an
            ' unknown code.
            Case Else
                Return String.Empty

        End Select

    End Function

End Class
