Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.Master.TO
Imports Util.Logger
Imports Util.Resource
Imports DAO

Namespace Master.DAO

    ''' <summary>
    ''' 単位数マスタDAO。介護サービス（T0SVC01）、見本のサービス（T0SVC02）、総合事業のサービス（T0SVC03）と、
    ''' 未送信の請求明細（T3SKM01）を扱う。三つのサービスの表は同じ列（Columns）を持つ。
    ''' </summary>
    Public Class ServiceMasterDAO

        ''' <summary>行の種類（どの TO に組み立てるか）</summary>
        Private Enum RowKind
            ''' <summary>
            ''' Decides what AssembleService builds from a row: Care makes a CareService and reads
            ''' DB_SVS_KBN into its service type, while Sample and Enterprise both make an
            ''' EnterpriseService.
            ''' </summary>
            Care
            ''' <summary>
            ''' Sample rows from T0SVC02 fill only the columns shared with the other tables, so
            ''' their insurer number and enterprise-only values are never set from the row.
            ''' </summary>
            Sample
            ''' <summary>
            ''' Enterprise rows from T0SVC03 additionally read DB_PWI_BAN and the seven
            ''' EnterpriseColumns.
            ''' </summary>
            Enterprise
        End Enum

        ''' <summary>介護サービスの INSERT で値の列より前に並べる列（キー、適用終了年月日、入力区分）</summary>
        Private Const CareKeyColumns As String = "DB_SVS_KBN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_INP_KBN"
        ''' <summary>総合事業のサービスの INSERT で値の列より前に並べる列（キーと適用終了年月日）</summary>
        Private Const EnterpriseKeyColumns As String = "DB_PWI_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD"

        ''' <summary>三つのサービスの表に共通の列。値の並びは ServiceValues と同じ。</summary>
        Private Shared ReadOnly Columns As String() = { _
            "DB_SERVICENAME", "DB_UNITAGE", "DB_UNITAGESYOGUKSN", "DB_UNITAGETYPE", "DB_CALCUNIT", "DB_CALCPRIOD", _
            "DB_LIMITCOUNT", "DB_NONSUPPORT", "DB_NEEDOFCARE1", "DB_NEEDOFCARE2", "DB_NEEDOFCARE3", "DB_NEEDOFCARE4", _
            "DB_NEEDOFCARE5", "DB_NEEDOFSUPPORT1", "DB_NEEDOFSUPPORT2", "DB_OLDMEASURE", "DB_REMARKSCONDITION", _
            "DB_DPCFLAG", "DB_PROGRESSSUPPORT", "DB_SPECIALAREAADDER", "DB_OFFICEDIVISION", "DB_AREADIVISION", _
            "DB_SCALEDIVISION", "DB_SYBSGSN", "DB_SMBLDGSN", "DB_SYOGUKSN", "DB_TOKUTEISYOGUKSN", _
            "DB_KAIGOKANSENTOKUREI", "DB_KANSENTIAOU", "DB_TOKUTEIV", "DB_SEIKATURIHA", "DB_IKOUMITEI", _
            "DB_BASEUPSIENKSN", "DB_KAIGOGYOMUKEIKAKUMISAKUTEI", "DB_KAIGOKSYOUSERVICE", "DB_KAIGOSATELLITETAISEI", _
            "DB_FACILITYTYPE", "DB_OVERLOSSTYPE", "DB_RIYOUTEIINTYPE", "DB_REQUIREDSTARTTIME", "DB_REQUIREDENDTIME", _
            "DB_TERCAREMNG", "DB_TTJGSKSN4", "DB_SERVICEDAYTYPE", "DB_SUPPLYLIMITTYPE", "DB_EMERGENCYCALCTYPE", _
            "DB_OVERNIGHTTYPE", "DB_CONSULTATIONTYPE", "DB_SERVICECONDITION", "DB_EXTERNALSERVICEKINDCODE", _
            "DB_TERMINALCARESYSTEM"}

        ''' <summary>総合事業のサービスだけの列。値の並びは EnterpriseValues と同じ。</summary>
        Private Shared ReadOnly EnterpriseColumns As String() = { _
            "DB_BENEFITRATE", "DB_USERWEIGHTEDAMOUNT", "DB_JIGYOTAISYO", "DB_SOGOSERVICECATEGORYTYPE", _
            "DB_SOGOSERVICECHANGETYPE", "DB_SOGORATEGAKUTYPE", "DB_CREATEYMD"}

        ''' <summary>シングルトンパターン用インスタンス</summary>
        Private Shared singleton As ServiceMasterDAO = New ServiceMasterDAO()

        ''' <summary>
        ''' インスタンス取得メソッド
        ''' </summary>
        ''' <returns>シングルトンパターンのインスタンス</returns>
        Public Shared Function GetInstance() As ServiceMasterDAO
            ' Returns the one instance created at type initialisation; the class has no instance
            ' fields, so it carries nothing between calls.
            Return singleton
        End Function

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Private Sub New()
        End Sub

#Region "介護サービス（T0SVC01）"

        ''' <summary>
        ''' サービス提供種別の介護サービスを種類、項目、適用開始の順に検索する
        ''' </summary>
        Public Function FindCareServices(ByRef con As IDbConnection, ByVal serviceType As ServiceType) As IList
            ' The ServiceType is bound as the text of its numeric value, through ServiceTypeValue,
            ' so it matches DB_SVS_KBN as stored.
            Return FindServices(con, RowKind.Care, "SELECT * FROM T0SVC01 WHERE DB_SVS_KBN = ? ORDER BY DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD", _
                                ServiceTypeValue(serviceType))
        End Function

        ''' <summary>
        ''' サービス提供種別と種類の介護サービスのうち、画面で登録した（input が True）か取り込んだ行を検索する
        ''' </summary>
        Public Function FindCareServicesByKind(ByRef con As IDbConnection, ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal input As Boolean) As IList
            ' The placeholders run type, kind, input flag, and the three arguments are passed to
            ' FindServices in that same order.
            Dim sql As String = "SELECT * FROM T0SVC01 WHERE DB_SVS_KBN = ? AND DB_SVSSYU_COD = ? AND DB_INP_KBN = ? ORDER BY DB_SVSKMK_COD, DB_TKYSTA_YMD"
            ' True binds "1" and False binds "0", so each call returns either screen-entered rows
            ' or imported rows, never both.
            Return FindServices(con, RowKind.Care, sql, ServiceTypeValue(serviceType), serviceKindCode, InputValue(input))
        End Function

        ''' <summary>
        ''' 種類、項目、適用開始年月日で介護サービス1件を検索する。無いときは EntityNotFoundException。
        ''' </summary>
        Public Function FindCareService(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As CareService
            ' Service type is not part of this condition, so if the same kind, item and start date
            ' exist under more than one type, list(0) is whichever row the database returns first.
            Dim sql As String = "SELECT * FROM T0SVC01 WHERE DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD = ?"
            Dim list As IList = FindServices(con, RowKind.Care, sql, serviceKindCode, serviceItemCode, startDate)
            ' The not-found exception is built, logged with the SQL and the three arguments, then
            ' thrown as it is; it is raised outside FindServices' Catch, so callers see
            ' EntityNotFoundException rather than a DAOException.
            If list.Count = 0 Then
                Dim ex As New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD010").GetMessage())
                LogUtil.WriteLog(ex, sql, New String() {serviceKindCode, serviceItemCode, startDate})
                Throw ex
            End If
            Return DirectCast(list(0), CareService)
        End Function

        ''' <summary>
        ''' 種類と項目の介護サービスのうち、年月（yyyyMM）が適用期間に入る行を検索する（input は FindCareServicesByKind と同じ）
        ''' </summary>
        Public Function FindCareServicesInMonth(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal input As Boolean) As IList
            ' Start dates are compared with the month plus "31" and end dates with the month plus
            ' "01" as yyyyMMdd strings, so any period that touches the month matches.
            Dim sql As String = "SELECT * FROM T0SVC01 WHERE DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_INP_KBN = ? " & _
                                "AND DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ORDER BY DB_TKYSTA_YMD"
            ' Example: for month M the bounds are M&"31" and M&"01". A row starting on M&"15"
            ' passes because M&"15" <= M&"31", and a row ending on M&"10" passes because M&"10" >=
            ' M&"01". The comparison is on text, so "31" works as an upper bound for every month.
            Return FindServices(con, RowKind.Care, sql, serviceKindCode, serviceItemCode, InputValue(input), yyyymm & "31", yyyymm & "01")
        End Function

        ''' <summary>
        ''' 種類と項目の介護サービスのうち、画面で登録した（input が True）か取り込んだ行を検索する
        ''' </summary>
        Public Function FindCareServicesByItem(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal input As Boolean) As IList
            ' Works like FindCareServicesByKind but is narrowed to one item and drops the service
            ' type, returning each period of that item in start order.
            Dim sql As String = "SELECT * FROM T0SVC01 WHERE DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_INP_KBN = ? ORDER BY DB_TKYSTA_YMD"
            Return FindServices(con, RowKind.Care, sql, serviceKindCode, serviceItemCode, InputValue(input))
        End Function

        ''' <summary>
        ''' 画面で登録した介護サービスを挿入する
        ''' </summary>
        Public Sub InsertCareService(ByRef tx As IDbTransaction, ByVal service As CareService)
            ' The first six values follow CareKeyColumns: type, kind, item, start date, end date
            ' and the input flag, which is always "1" here, so rows added through this method
            ' count as screen-entered.
            Dim values As New ArrayList(New Object() {ServiceTypeValue(service.GetServiceType()), service.GetServiceKindCode(), service.GetServiceItemCode(), _
                                                       service.GetStartDate(), service.GetEndDate(), InputValue(True)})
            ' The 51 shared values follow, giving 57 values for the 57 "?" marks that InsertSql
            ' generates.
            values.AddRange(ServiceValues(service))
            Execute(tx, InsertSql("T0SVC01", CareKeyColumns, Columns), values.ToArray())
        End Sub

        ''' <summary>
        ''' 介護サービスを更新する（キーはサービス提供種別、種類、項目、適用開始年月日）
        ''' </summary>
        Public Sub UpdateCareService(ByRef tx As IDbTransaction, ByVal service As CareService)
            ' The values follow the UpdateSql placeholders: the end date first, then the 51 shared
            ' values, then the four key values for CareKeyWhere, 56 in all.
            Dim values As New ArrayList(New Object() {service.GetEndDate()})
            values.AddRange(ServiceValues(service))
            values.AddRange(CareKey(service))
            ' Only the end date and the shared columns change; type, kind, item, start date and
            ' DB_INP_KBN are never updated, so they cannot be changed through this method.
            Execute(tx, UpdateSql("T0SVC01", Columns) & CareKeyWhere(), values.ToArray())
        End Sub

        ''' <summary>
        ''' 介護サービスを削除する（キーはサービス提供種別、種類、項目、適用開始年月日）
        ''' </summary>
        Public Sub DeleteCareService(ByRef tx As IDbTransaction, ByVal service As CareService)
            ' CareKey supplies the same four values in CareKeyWhere's order.
            Execute(tx, "DELETE FROM T0SVC01" & CareKeyWhere(), CareKey(service))
        End Sub

        ''' <summary>
        ''' 同じサービス提供種別、種類、項目で、新しいサービスの適用開始を期間に含む介護サービスを、その前日で打ち切る
        ''' </summary>
        Public Sub CutOffCareServices(ByRef tx As IDbTransaction, ByVal service As CareService)
            ' Ends every overlapping earlier period for the same type, kind and item on the day
            ' before the new start date. Example: with new start S, a row starting before S and
            ' ending on or after S gets DB_TKYEND_YMD = DayBefore(S); rows starting on or after S,
            ' and rows already ended before S, are untouched.
            Execute(tx, "UPDATE T0SVC01 SET DB_TKYEND_YMD = ? WHERE DB_SVS_KBN = ? AND DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD < ? AND DB_TKYEND_YMD >= ?", _
                    New Object() {DayBefore(service.GetStartDate()), ServiceTypeValue(service.GetServiceType()), service.GetServiceKindCode(), _
                                  service.GetServiceItemCode(), service.GetStartDate(), service.GetStartDate()})
        End Sub

        ''' <summary>介護サービスのキーの条件</summary>
        Private Function CareKeyWhere() As String
            ' The leading space lets this text be appended straight after a table name or the SET
            ' list.
            Return " WHERE DB_SVS_KBN = ? AND DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD = ?"
        End Function

        ''' <summary>介護サービスのキーの値（CareKeyWhere の並び）</summary>
        Private Function CareKey(ByVal service As CareService) As Object()
            ' Must keep the order of CareKeyWhere (type, kind, item, start date), because
            ' UpdateCareService appends these after the value columns.
            Return New Object() {ServiceTypeValue(service.GetServiceType()), service.GetServiceKindCode(), service.GetServiceItemCode(), service.GetStartDate()}
        End Function

#End Region

#Region "総合事業のサービス（T0SVC03）"

        ''' <summary>
        ''' 分類（1:みなし、2:独自、空:定率定額）の総合事業のサービスを検索する
        ''' </summary>
        Public Function FindEnterpriseServicesByCategory(ByRef con As IDbConnection, ByVal categoryType As String) As IList
            ' The category text is bound as given against DB_SOGOSERVICECATEGORYTYPE, and the
            ' results are grouped by insurer first.
            Dim sql As String = "SELECT * FROM T0SVC03 WHERE DB_SOGOSERVICECATEGORYTYPE = ? ORDER BY DB_PWI_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD"
            Return FindServices(con, RowKind.Enterprise, sql, categoryType)
        End Function

        ''' <summary>
        ''' 種類の総合事業のサービスを検索する
        ''' </summary>
        Public Function FindEnterpriseServicesByKind(ByRef con As IDbConnection, ByVal serviceKindCode As String) As IList
            ' Unlike the category search, insurer number sorts last, so rows for the same item and
            ' start date from different insurers sit together.
            Dim sql As String = "SELECT * FROM T0SVC03 WHERE DB_SVSSYU_COD = ? ORDER BY DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_PWI_BAN"
            Return FindServices(con, RowKind.Enterprise, sql, serviceKindCode)
        End Function

        ''' <summary>
        ''' 保険者、種類、項目の総合事業のサービスを適用開始の順に検索する
        ''' </summary>
        Public Function FindEnterpriseServicesByItem(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal insuranceNo As String) As IList
            ' Every key part except the start date is fixed, so the list holds the item's periods
            ' for one insurer in start order.
            Dim sql As String = "SELECT * FROM T0SVC03 WHERE DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_PWI_BAN = ? ORDER BY DB_TKYSTA_YMD"
            Return FindServices(con, RowKind.Enterprise, sql, serviceKindCode, serviceItemCode, insuranceNo)
        End Function

        ''' <summary>
        ''' 保険者、種類、項目、適用開始年月日、略称で総合事業のサービス1件を検索する。無いときは EntityNotFoundException。
        ''' </summary>
        Public Function FindEnterpriseService(ByRef con As IDbConnection, ByVal condition As EnterpriseService) As EnterpriseService
            ' The name is appended as a fifth condition after the four EnterpriseKeyWhere
            ' placeholders, so the same key with a different name is not found.
            Dim sql As String = "SELECT * FROM T0SVC03" & EnterpriseKeyWhere() & " AND DB_SERVICENAME = ?"
            ' EnterpriseKey's four values plus the name give the five parameters in placeholder
            ' order; ToArray passes them to FindServices' ParamArray as one array.
            Dim key As New ArrayList(EnterpriseKey(condition))
            key.Add(condition.GetServiceName())
            Dim list As IList = FindServices(con, RowKind.Enterprise, sql, key.ToArray())
            ' As in FindCareService, the exception is logged with the five key values and thrown
            ' without being wrapped.
            If list.Count = 0 Then
                Dim ex As New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD010").GetMessage())
                LogUtil.WriteLog(ex, sql, key.ToArray())
                Throw ex
            End If
            Return DirectCast(list(0), EnterpriseService)
        End Function

        ''' <summary>
        ''' 総合事業のサービスを挿入する
        ''' </summary>
        Public Sub InsertEnterpriseService(ByRef tx As IDbTransaction, ByVal service As EnterpriseService)
            ' The first five values follow EnterpriseKeyColumns: insurer, kind, item, start date,
            ' end date; unlike the care table, there is no input flag.
            Dim values As New ArrayList(New Object() {service.GetInsuranceNo(), service.GetServiceKindCode(), service.GetServiceItemCode(), _
                                                       service.GetStartDate(), service.GetEndDate()})
            values.AddRange(ServiceValues(service))
            values.AddRange(EnterpriseValues(service))
            ' Columns is copied into a new list before EnterpriseColumns is appended, so the
            ' shared array itself is not changed.
            Dim allColumns As New ArrayList(Columns)
            allColumns.AddRange(EnterpriseColumns)
            ' The 5 key columns plus 51 shared and 7 enterprise-only columns make 63 placeholders,
            ' matched by 5 + 51 + 7 values.
            Execute(tx, InsertSql("T0SVC03", EnterpriseKeyColumns, DirectCast(allColumns.ToArray(GetType(String)), String())), values.ToArray())
        End Sub

        ''' <summary>
        ''' 総合事業のサービスを更新する。略称も書き換えるので、キーは保険者、種類、項目、適用開始年月日。
        ''' </summary>
        Public Sub UpdateEnterpriseService(ByRef tx As IDbTransaction, ByVal service As EnterpriseService)
            ' Value order: end date, 51 shared values, 7 enterprise values, then the four key
            ' values, 63 in all, matching the SET list followed by EnterpriseKeyWhere.
            Dim values As New ArrayList(New Object() {service.GetEndDate()})
            values.AddRange(ServiceValues(service))
            values.AddRange(EnterpriseValues(service))
            values.AddRange(EnterpriseKey(service))
            ' The column list is rebuilt on each call in the same order as the values: Columns,
            ' then EnterpriseColumns.
            Dim allColumns As New ArrayList(Columns)
            allColumns.AddRange(EnterpriseColumns)
            Execute(tx, UpdateSql("T0SVC03", DirectCast(allColumns.ToArray(GetType(String)), String())) & EnterpriseKeyWhere(), values.ToArray())
        End Sub

        ''' <summary>
        ''' 総合事業のサービスを削除する（キーは保険者、種類、項目、適用開始年月日、略称）
        ''' </summary>
        Public Sub DeleteEnterpriseService(ByRef tx As IDbTransaction, ByVal service As EnterpriseService)
            ' Unlike the update, the delete also matches the name, so only the row with this exact
            ' name for the key is removed.
            Dim key As New ArrayList(EnterpriseKey(service))
            key.Add(service.GetServiceName())
            Execute(tx, "DELETE FROM T0SVC03" & EnterpriseKeyWhere() & " AND DB_SERVICENAME = ?", key.ToArray())
        End Sub

        ''' <summary>
        ''' 同じ保険者、種類、項目で、新しいサービスの適用開始を期間に含む総合事業のサービスを、その前日で打ち切る
        ''' </summary>
        Public Sub CutOffEnterpriseServices(ByRef tx As IDbTransaction, ByVal service As EnterpriseService)
            ' Performs the same cut-off as CutOffCareServices but groups by insurer instead of
            ' service type: each earlier period of the same insurer, kind and item that is still
            ' open on the new start date ends the day before it.
            Execute(tx, "UPDATE T0SVC03 SET DB_TKYEND_YMD = ? WHERE DB_PWI_BAN = ? AND DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD < ? AND DB_TKYEND_YMD >= ?", _
                    New Object() {DayBefore(service.GetStartDate()), service.GetInsuranceNo(), service.GetServiceKindCode(), _
                                  service.GetServiceItemCode(), service.GetStartDate(), service.GetStartDate()})
        End Sub

        ''' <summary>年月日（yyyyMMdd）の前日</summary>
        Private Function DayBefore(ByVal ymd As String) As String
            ' Example: a start date on the first of a month yields the last day of the previous
            ' month, and the first of a year yields the last day of the prior year, because
            ' AddDays handles the month and year roll-over.
            Return Util.DateUtil.ToDate(ymd).AddDays(-1).ToString("yyyyMMdd")
        End Function

        ''' <summary>総合事業のサービスのキー（略称を除く）の条件</summary>
        Private Function EnterpriseKeyWhere() As String
            ' Holds four placeholders, insurer first; FindEnterpriseService and
            ' DeleteEnterpriseService append " AND DB_SERVICENAME = ?" after it.
            Return " WHERE DB_PWI_BAN = ? AND DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD = ?"
        End Function

        ''' <summary>総合事業のサービスのキー（略称を除く）の値（EnterpriseKeyWhere の並び）</summary>
        Private Function EnterpriseKey(ByVal service As EnterpriseService) As Object()
            ' The order must follow EnterpriseKeyWhere: insurer, kind, item, start date.
            Return New Object() {service.GetInsuranceNo(), service.GetServiceKindCode(), service.GetServiceItemCode(), service.GetStartDate()}
        End Function

        ''' <summary>総合事業のサービスだけの列の値（EnterpriseColumns の並び）</summary>
        Private Function EnterpriseValues(ByVal service As EnterpriseService) As Object()
            ' Returns seven values in EnterpriseColumns' order; adding a column to one array
            ' without the other shifts every later value.
            Return New Object() {service.GetBenefitRate(), service.GetUserWeightedAmount(), service.GetJigyoTaisyo(), service.GetSogoServiceCategoryType(), _
                                 service.GetSogoServiceChangeType(), service.GetSogoRateGakuType(), service.GetCreateYMD()}
        End Function

#End Region

#Region "見本のサービス（T0SVC02）"

        ''' <summary>
        ''' すべての見本のサービスを種類、項目、適用開始の順に検索する
        ''' </summary>
        Public Function FindAllSampleServices(ByRef con As IDbConnection) As IList
            ' Reads the sample table with no filter.
            Return FindServices(con, RowKind.Sample, "SELECT * FROM T0SVC02 ORDER BY DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD")
        End Function

        ''' <summary>
        ''' 種類と項目の見本のサービスのうち、適用期間に年月日が入る行を検索する
        ''' </summary>
        Public Function FindSampleServices(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal ymd As String) As IList
            ' There is no ORDER BY, so the rows come back in database order.
            Dim sql As String = "SELECT * FROM T0SVC02 WHERE DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?"
            ' ymd is bound twice, as the upper limit for the start date and the lower limit for
            ' the end date, which selects the periods that contain that day.
            Return FindServices(con, RowKind.Sample, sql, serviceKindCode, serviceItemCode, ymd, ymd)
        End Function

        ''' <summary>
        ''' 種類と処遇改善加算の区分の見本のサービスのうち、適用期間に年月日が入る行を検索する
        ''' </summary>
        Public Function FindSampleServicesBySyoguksn(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal syoguksn As String, ByVal ymd As String) As IList
            ' Matches on DB_SYOGUKSN instead of the item code, so several items can come back;
            ' they are sorted by item code.
            Dim sql As String = "SELECT * FROM T0SVC02 WHERE DB_SVSSYU_COD = ? AND DB_SYOGUKSN = ? AND DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ORDER BY DB_SVSKMK_COD"
            Return FindServices(con, RowKind.Sample, sql, serviceKindCode, syoguksn, ymd, ymd)
        End Function

#End Region

#Region "請求明細（T3SKM01）"

        ''' <summary>
        ''' サービスの種類と項目を使う未送信の請求明細のうち、サービス提供年月が開始～終了年月に入る行を検索する。
        ''' 総合事業かどうかは条件の Ysk_banFlg による。
        ''' </summary>
        Public Function FindUnsentClaims(ByRef con As IDbConnection, ByVal condition As ServiceCondition) As IList
            ' Only rows with DB_SOSIN_KBN '0' are read, and DB_SVSTKY_YMM must lie between the
            ' condition's start and end values inclusive.
            Dim sql As String = "SELECT * FROM T3SKM01 WHERE DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_SVSTKY_YMM >= ? AND DB_SVSTKY_YMM <= ? " & _
                                "AND DB_SGOJGY_FLG = ? AND DB_SOSIN_KBN = '0' ORDER BY DB_JGS_BAN, DB_SVSTKY_YMM, DB_YSK_BAN"
            ' The Ysk_banFlg Boolean is bound as "1" or "0" against DB_SGOJGY_FLG, and the array
            ' order matches the five placeholders.
            Dim params As Object() = {condition.GetServiceKindCode(), condition.GetServiceItemCode(), condition.GetStartDate(), condition.GetEndDate(), _
                                      If(condition.GetYsk_banFlg(), "1", "0")}
            Try
                ' Uses CreateCommand directly rather than FindServices, because these rows become
                ' SeyikyuuMeyisayisyo objects, not services.
                Dim command As IDbCommand = CreateCommand(con, sql, params)
                Dim list As IList = New ArrayList
                Dim reader As IDataReader = command.ExecuteReader()
                While reader.Read()
                    ' Only six columns are copied onto each object, and the list keeps the office,
                    ' month and DB_YSK_BAN sort order.
                    Dim claim As New SeyikyuuMeyisayisyo()
                    claim.SetOfficeNo(DBUtil.ToStr(reader("DB_JGS_BAN")))
                    claim.SetJgsnam_knj(DBUtil.ToStr(reader("DB_JGSNAM_KNJ")))
                    claim.SetSvstky_ymm(DBUtil.ToStr(reader("DB_SVSTKY_YMM")))
                    claim.SetYsk_ban(DBUtil.ToStr(reader("DB_YSK_BAN")))
                    claim.SetStyleName(DBUtil.ToStr(reader("DB_YSKNAM_KNJ")))
                    claim.SetKnjName(DBUtil.ToStr(reader("DB_RYSNAM_KNJ")))
                    list.Add(claim)
                End While
                reader.Close()
                command.Dispose()
                Return list
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, params)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function

#End Region

#Region "共通"

        ''' <summary>
        ''' SQL を実行してサービスのリストを作る
        ''' </summary>
        Private Function FindServices(ByRef con As IDbConnection, ByVal kind As RowKind, ByVal sql As String, ByVal ParamArray params As Object()) As IList
            ' The kind decides which type AssembleService builds; the list holds CareService
            ' objects, or EnterpriseService objects typed as CareService.
            Try
                Dim command As IDbCommand = CreateCommand(con, sql, params)
                Dim list As IList = New ArrayList
                Dim reader As IDataReader = command.ExecuteReader()
                While reader.Read()
                    list.Add(AssembleService(reader, kind))
                End While
                reader.Close()
                command.Dispose()
                Return list
            Catch ex As OleDbException
                ' On an OleDb error, the SQL and parameter values are logged, then the error is
                ' wrapped as a DAOException with message EKD002 and the original as the inner
                ' exception.
                LogUtil.WriteLog(ex, sql, params)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function

        ''' <summary>
        ''' 更新系の SQL をトランザクションの中で実行する
        ''' </summary>
        Private Sub Execute(ByRef tx As IDbTransaction, ByVal sql As String, ByVal params As Object())
            Try
                ' The command is created on the transaction's connection and enlisted in it, so
                ' every write joins the caller's transaction.
                Dim command As IDbCommand = CreateCommand(tx.Connection, sql, params)
                command.Transaction = tx
                ' The affected row count is not checked: an update, delete or cut-off that matches
                ' no rows completes without error.
                command.ExecuteNonQuery()
                command.Dispose()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, params)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 位置で結び付くパラメータを付けたコマンドを作る
        ''' </summary>
        Private Function CreateCommand(ByVal con As IDbConnection, ByVal sql As String, ByVal params As Object()) As IDbCommand
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            ' The names P0, P1, and so on only keep parameters distinct; OleDb binds them to the
            ' "?" marks by position, so params must be in placeholder order.
            For i As Integer = 0 To params.Length - 1
                command.Parameters.Add(New OleDbParameter("P" & i, params(i)))
            Next
            Return command
        End Function

        ''' <summary>INSERT 文を作る</summary>
        Private Function InsertSql(ByVal table As String, ByVal keyColumns As String, ByVal valueColumns As String()) As String
            ' The placeholder count is the number of comma-separated key columns plus the number
            ' of value columns. Example: CareKeyColumns splits into 6 and Columns has 51, giving
            ' 57 "?"; EnterpriseKeyColumns gives 5 and there are 58 value columns, giving 63.
            Dim count As Integer = keyColumns.Split(","c).Length + valueColumns.Length
            ' keyColumns is written as given, so its commas and spacing carry straight into the
            ' column list.
            Return "INSERT INTO " & table & " (" & keyColumns & ", " & String.Join(", ", valueColumns) & ") VALUES (" & _
                   String.Join(", ", Enumerable.Repeat("?", count)) & ")"
        End Function

        ''' <summary>UPDATE 文（適用終了年月日と値の列。WHERE は呼び出し側が付ける）を作る</summary>
        Private Function UpdateSql(ByVal table As String, ByVal valueColumns As String()) As String
            ' Example: for value columns A and B this yields "UPDATE t SET DB_TKYEND_YMD = ?, A =
            ' ?, B = ?", so the end date is always the first parameter.
            Return "UPDATE " & table & " SET DB_TKYEND_YMD = ?, " & String.Join(" = ?, ", valueColumns) & " = ?"
        End Function

        ''' <summary>サービス提供種別の列の値</summary>
        Private Function ServiceTypeValue(ByVal serviceType As ServiceType) As String
            ' Returns the enum's underlying integer as text, the form used for DB_SVS_KBN in both
            ' filters and writes.
            Return CStr(CInt(serviceType))
        End Function

        ''' <summary>入力区分の列の値（'1' 画面で登録、'0' 取込）</summary>
        Private Function InputValue(ByVal input As Boolean) As String
            ' Used both for filtering and for inserting DB_INP_KBN, so the two stay in step.
            Return If(input, "1", "0")
        End Function

        ''' <summary>
        ''' 三つのサービスの表に共通の列の値（Columns の並び）
        ''' </summary>
        Private Function ServiceValues(ByVal service As CareService) As Object()
            ' Takes a CareService so that EnterpriseService values go through it too; the 51
            ' values returned must stay in the order of Columns.
            Dim search As ServiceSearchConfiguration = service.GetSearchConfiguration()
            Dim control As ServiceControlConfiguration = service.GetControlConfiguration()
            Dim calc As CalcConstraint = service.GetCalcConstraint()
            ' The values come from the service itself, then from its search configuration, control
            ' configuration and calculation constraint, matching where AssembleService reads each
            ' column.
            Return New Object() { _
                service.GetServiceName(), service.GetUnitage(), service.GetUnitageSyoguksn(), service.GetUnitageType(), service.GetCalcUnit(), _
                service.GetCalcPriod(), service.GetLimitCount(), service.GetNonSupport(), service.GetNeedOfCare1(), service.GetNeedOfCare2(), _
                service.GetNeedOfCare3(), service.GetNeedOfCare4(), service.GetNeedOfCare5(), service.GetNeedOfSupport1(), _
                service.GetNeedOfSupport2(), service.GetOldMeasure(), service.GetRemarksCondition(), service.GetDPCFlag(), _
                service.GetProgressSupport(), search.GetSpecialAreaAdder(), search.GetOfficedivision(), search.GetAreaivision(), _
                search.GetScaledivision(), search.GetSybsgsn(), search.GetSmbldgsn(), search.GetSyoguksn(), search.GetTokuteiSyoguksn(), _
                search.GetKaigoKansenTokurei(), search.GetKansenTiaou(), search.GetTokuteiV(), search.GetSeikatuRiha(), search.GetIkouMitei(), _
                search.GetBaseupSienKsn(), search.GetKaigoGyomuKeikakuMisakutei(), search.GetKaigoKsyouService(), search.GetKaigoSatelliteTaisei(), _
                search.GetFacilityType(), search.GetOverLossType(), search.GetRiyouTeiinType(), search.GetRequiredStartTime(), search.GetRequiredEndTime(), _
                search.GetTercaremng(), search.GetTtjgsksn4(), control.GetServiceDayType(), control.GetSupplyLimitType(), control.GetEmergencyCalcType(), _
                control.GetOvernightType(), control.GetConsultationType(), control.GetServiceCondition(), control.GetExternalServiceKindCode(), _
                calc.GetTerminalCareSystem()}
        End Function

        ''' <summary>
        ''' 検索行からサービスの TO を組み立てる。介護サービスは CareService、見本と総合事業は EnterpriseService。
        ''' </summary>
        Private Function AssembleService(ByVal reader As IDataReader, ByVal kind As RowKind) As CareService
            ' The variable is typed CareService so that both kinds share the common reads below.
            Dim service As CareService
            If kind = RowKind.Care Then
                service = New CareService()
                ' Only care rows carry DB_SVS_KBN in this method; it is read as an integer and
                ' cast to ServiceType.
                service.SetServiceType(CType(DBUtil.ToInt(reader("DB_SVS_KBN")), ServiceType))
            Else
                service = New EnterpriseService()
            End If
            ' The common columns are written through the objects these getters return, in the same
            ' grouping that ServiceValues reads them from.
            Dim search As ServiceSearchConfiguration = service.GetSearchConfiguration()
            Dim control As ServiceControlConfiguration = service.GetControlConfiguration()
            Dim calc As CalcConstraint = service.GetCalcConstraint()
            service.SetServiceKindCode(DBUtil.ToStr(reader("DB_SVSSYU_COD")))
            service.SetServiceItemCode(DBUtil.ToStr(reader("DB_SVSKMK_COD")))
            service.SetStartDate(DBUtil.ToStr(reader("DB_TKYSTA_YMD")))
            service.SetEndDate(DBUtil.ToStr(reader("DB_TKYEND_YMD")))
            service.SetServiceName(DBUtil.ToStr(reader("DB_SERVICENAME")))
            ' Unit counts and the limit count are read as Integer, the required start and end
            ' times as Short, and everything else as text.
            service.SetUnitage(DBUtil.ToInt(reader("DB_UNITAGE")))
            service.SetUnitageSyoguksn(DBUtil.ToInt(reader("DB_UNITAGESYOGUKSN")))
            service.SetUnitageType(DBUtil.ToStr(reader("DB_UNITAGETYPE")))
            service.SetCalcUnit(DBUtil.ToStr(reader("DB_CALCUNIT")))
            service.SetCalcPriod(DBUtil.ToStr(reader("DB_CALCPRIOD")))
            service.SetLimitCount(DBUtil.ToInt(reader("DB_LIMITCOUNT")))
            service.SetNonSupport(DBUtil.ToStr(reader("DB_NONSUPPORT")))
            service.SetNeedOfCare1(DBUtil.ToStr(reader("DB_NEEDOFCARE1")))
            service.SetNeedOfCare2(DBUtil.ToStr(reader("DB_NEEDOFCARE2")))
            service.SetNeedOfCare3(DBUtil.ToStr(reader("DB_NEEDOFCARE3")))
            service.SetNeedOfCare4(DBUtil.ToStr(reader("DB_NEEDOFCARE4")))
            service.SetNeedOfCare5(DBUtil.ToStr(reader("DB_NEEDOFCARE5")))
            service.SetNeedOfSupport1(DBUtil.ToStr(reader("DB_NEEDOFSUPPORT1")))
            service.SetNeedOfSupport2(DBUtil.ToStr(reader("DB_NEEDOFSUPPORT2")))
            service.SetOldMeasure(DBUtil.ToStr(reader("DB_OLDMEASURE")))
            service.SetRemarksCondition(DBUtil.ToStr(reader("DB_REMARKSCONDITION")))
            service.SetDPCFlag(DBUtil.ToStr(reader("DB_DPCFLAG")))
            service.SetProgressSupport(DBUtil.ToStr(reader("DB_PROGRESSSUPPORT")))
            search.SetSpecialAreaAdder(DBUtil.ToStr(reader("DB_SPECIALAREAADDER")))
            search.SetOfficedivision(DBUtil.ToStr(reader("DB_OFFICEDIVISION")))
            search.SetAreadivision(DBUtil.ToStr(reader("DB_AREADIVISION")))
            search.SetScaledivision(DBUtil.ToStr(reader("DB_SCALEDIVISION")))
            search.SetSybsgsn(DBUtil.ToStr(reader("DB_SYBSGSN")))
            search.SetSmbldgsn(DBUtil.ToStr(reader("DB_SMBLDGSN")))
            search.SetSyoguksn(DBUtil.ToStr(reader("DB_SYOGUKSN")))
            search.SetTokuteiSyoguksn(DBUtil.ToStr(reader("DB_TOKUTEISYOGUKSN")))
            search.SetKaigoKansenTokurei(DBUtil.ToStr(reader("DB_KAIGOKANSENTOKUREI")))
            search.SetKansenTiaou(DBUtil.ToStr(reader("DB_KANSENTIAOU")))
            search.SetTokuteiV(DBUtil.ToStr(reader("DB_TOKUTEIV")))
            search.SetSeikatuRiha(DBUtil.ToStr(reader("DB_SEIKATURIHA")))
            search.SetIkouMitei(DBUtil.ToStr(reader("DB_IKOUMITEI")))
            search.SetBaseupSienKsn(DBUtil.ToStr(reader("DB_BASEUPSIENKSN")))
            search.SetKaigoGyomuKeikakuMisakutei(DBUtil.ToStr(reader("DB_KAIGOGYOMUKEIKAKUMISAKUTEI")))
            search.SetKaigoKsyouService(DBUtil.ToStr(reader("DB_KAIGOKSYOUSERVICE")))
            search.SetKaigoSatelliteTaisei(DBUtil.ToStr(reader("DB_KAIGOSATELLITETAISEI")))
            search.SetFacilityType(DBUtil.ToStr(reader("DB_FACILITYTYPE")))
            search.SetOverLossType(DBUtil.ToStr(reader("DB_OVERLOSSTYPE")))
            search.SetRiyouTeiinType(DBUtil.ToStr(reader("DB_RIYOUTEIINTYPE")))
            search.SetRequiredStartTime(DBUtil.ToShort(reader("DB_REQUIREDSTARTTIME")))
            search.SetRequiredEndTime(DBUtil.ToShort(reader("DB_REQUIREDENDTIME")))
            search.SetTercaremng(DBUtil.ToStr(reader("DB_TERCAREMNG")))
            search.SetTtjgsksn4(DBUtil.ToStr(reader("DB_TTJGSKSN4")))
            control.SetServiceDayType(DBUtil.ToStr(reader("DB_SERVICEDAYTYPE")))
            control.SetSupplyLimitType(DBUtil.ToStr(reader("DB_SUPPLYLIMITTYPE")))
            control.SetEmergencyCalcType(DBUtil.ToStr(reader("DB_EMERGENCYCALCTYPE")))
            control.SetOvernightType(DBUtil.ToStr(reader("DB_OVERNIGHTTYPE")))
            control.SetConsultationType(DBUtil.ToStr(reader("DB_CONSULTATIONTYPE")))
            control.SetServiceCondition(DBUtil.ToStr(reader("DB_SERVICECONDITION")))
            control.SetExternalServiceKindCode(DBUtil.ToStr(reader("DB_EXTERNALSERVICEKINDCODE")))
            calc.SetTerminalCareSystem(DBUtil.ToStr(reader("DB_TERMINALCARESYSTEM")))
            ' Only Enterprise rows read these columns; Sample rows, which are also
            ' EnterpriseService objects, leave them at whatever EnterpriseService starts with.
            If kind = RowKind.Enterprise Then
                ' The cast is valid because the Else branch built an EnterpriseService for every
                ' non-care kind.
                Dim enterprise As EnterpriseService = DirectCast(service, EnterpriseService)
                enterprise.SetInsuranceNo(DBUtil.ToStr(reader("DB_PWI_BAN")))
                enterprise.SetBenefitRate(DBUtil.ToShort(reader("DB_BENEFITRATE")))
                enterprise.SetUserWeightedAmount(DBUtil.ToInt(reader("DB_USERWEIGHTEDAMOUNT")))
                enterprise.SetJigyoTaisyo(DBUtil.ToStr(reader("DB_JIGYOTAISYO")))
                enterprise.SetSogoServiceCategoryType(DBUtil.ToStr(reader("DB_SOGOSERVICECATEGORYTYPE")))
                enterprise.SetSogoServiceChangeType(DBUtil.ToStr(reader("DB_SOGOSERVICECHANGETYPE")))
                enterprise.SetSogoRateGakuType(DBUtil.ToStr(reader("DB_SOGORATEGAKUTYPE")))
                enterprise.SetCreateYMD(DBUtil.ToStr(reader("DB_CREATEYMD")))
            End If
            Return service
        End Function

#End Region

    End Class

End Namespace
