Namespace Ledger.MInsurance.TO

    ''' <summary>
    ''' 保険者（保険者台帳の1期間）を表します。
    ''' </summary>
    Public Class Insurance

        ''' <summary>
        ''' 保険者区分（DB_HKN_KBN のコード値）。
        ''' </summary>
        Public Enum InsuranceTypes
            ''' <summary>口座利用</summary>
            KOZA_RIYOU = 1
            ''' <summary>要介護</summary>
            YOUKAIGO = 2
        End Enum

        ''' <summary>保険者番号</summary>
        Private insuranceNo As String = String.Empty
        ''' <summary>適用開始年月</summary>
        Private startMonth As String = String.Empty
        ''' <summary>適用終了年月</summary>
        Private endMonth As String = String.Empty
        ''' <summary>保険者名</summary>
        Private insuranceName As String = String.Empty
        ''' <summary>保険者区分コード</summary>
        Private insuranceType As String = String.Empty
        ''' <summary>地域区分コード</summary>
        Private districtTypeCode As String = String.Empty
        ''' <summary>区分支給限度基準額</summary>
        Private divisionPayLimitBase As InsuranceDivisionPayLimitBase = New InsuranceDivisionPayLimitBase()
        ''' <summary>介護保険サービス列</summary>
        Private serviceList As IInsuranceServiceList
        ''' <summary>地域区分別単価（InsuranceDistrictCost）のリスト</summary>
        Private areaPriceList As IList = New ArrayList()

        ''' <summary>
        ''' 新しいインスタンスを生成します。サービス列は保険者の区分支給限度基準額で作ります。
        ''' </summary>
        Public Sub New()
            ' Field initializers run before this body, so divisionPayLimitBase already exists
            ' here. Each service copies its amounts into its own limit object while it is built,
            ' when the base still holds 0 everywhere, so later edits made through
            ' GetInsuranceDivisionPayLimitBase do not reach these services.
            Me.serviceList = New InsuranceServiceList(New InsurancePayLimitMap(Me.divisionPayLimitBase))
        End Sub

        ''' <summary>
        ''' 保険者番号（6桁、末尾は検証番号）を検査します。
        ''' </summary>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <exception cref="InvalidInsuranceNoException">番号が正しくないとき</exception>
        Public Shared Sub ValidateInsuranceNo(ByVal insuranceNo As String)
            ' Nothing is rejected before Regex.IsMatch sees it. The pattern requires six digits,
            ' so the Substring and CInt calls below always read a digit.
            If insuranceNo Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(insuranceNo, "^[0-9]{6}$") Then
                Throw New InvalidInsuranceNoException("保険者番号は6桁の数字で入力してください。")
            End If
            ' 検証番号：上位5桁に左から2,1,2,1,2を掛け、各積の各桁の和を10で割った余りを10から引いた値の1の位
            Dim sum As Integer = 0
            ' Worked example: the first five digits 1,2,3,4,5 times 2,1,2,1,2 give 2,2,6,4,10, and
            ' their digit sums add to 2+2+6+4+1 = 15. (10 - 5) Mod 10 = 5, so "123455" passes and
            ' "123456" fails.
            For i As Integer = 0 To 4
                Dim product As Integer = CInt(insuranceNo.Substring(i, 1)) * If(i Mod 2 = 0, 2, 1)
                ' A product is at most 9*2 = 18, so integer division and Mod by 10 add up its two
                ' digits. For example, 7*2 = 14 adds 1+4 = 5.
                sum += product \ 10 + product Mod 10
            Next
            ' The outer Mod 10 turns a sum ending in 0 into check digit 0 instead of 10.
            If (10 - sum Mod 10) Mod 10 <> CInt(insuranceNo.Substring(5, 1)) Then
                Throw New InvalidInsuranceNoException("保険者番号の検証番号が正しくありません。")
            End If
        End Sub

        ''' <summary>保険者番号を取得します。</summary>
        Public Function GetInsuranceNo() As String
            Return Me.insuranceNo
        End Function

        ''' <summary>保険者番号を設定します。</summary>
        Public Sub SetInsuranceNo(ByVal insuranceNo As String)
            ' No check is made here. ValidateInsuranceNo has to be called separately when the
            ' number must be verified.
            Me.insuranceNo = insuranceNo
        End Sub

        ''' <summary>適用開始年月（yyyyMM）を取得します。</summary>
        Public Function GetStartMonth() As String
            Return Me.startMonth
        End Function

        ''' <summary>適用開始年月（yyyyMM）を設定します。</summary>
        Public Sub SetStartMonth(ByVal startMonth As String)
            ' The yyyyMM form is not enforced, and nothing compares this value with the end month.
            Me.startMonth = startMonth
        End Sub

        ''' <summary>適用終了年月（yyyyMM）を取得します。</summary>
        Public Function GetEndMonth() As String
            Return Me.endMonth
        End Function

        ''' <summary>適用終了年月（yyyyMM）を設定します。</summary>
        Public Sub SetEndMonth(ByVal endMonth As String)
            Me.endMonth = endMonth
        End Sub

        ''' <summary>保険者名を取得します。</summary>
        Public Function GetInsuranceName() As String
            Return Me.insuranceName
        End Function

        ''' <summary>保険者名を設定します。</summary>
        Public Sub SetInsuranceName(ByVal insuranceName As String)
            Me.insuranceName = insuranceName
        End Sub

        ''' <summary>保険者区分を取得します。</summary>
        Public Function GetInsuranceType() As InsuranceTypes
            Dim type As Integer
            ' The TryParse result is ignored, so an empty or non-numeric code leaves type at 0.
            ' CType accepts integers that have no enum member, so the result can be 0 or any other
            ' value, not only KOZA_RIYOU or YOUKAIGO.
            Integer.TryParse(Me.insuranceType, type)
            Return CType(type, InsuranceTypes)
        End Function

        ''' <summary>保険者区分コードを取得します。</summary>
        Public Function GetInsuranceTypeCode() As String
            Return Me.insuranceType
        End Function

        ''' <summary>保険者区分コードを設定します。</summary>
        Public Sub SetInsuranceType(ByVal insuranceTypeCode As String)
            Me.insuranceType = insuranceTypeCode
        End Sub

        ''' <summary>地域区分コードを取得します。</summary>
        Public Function GetDistrictTypeCode() As String
            Return Me.districtTypeCode
        End Function

        ''' <summary>地域区分コードを設定します。</summary>
        Public Sub SetDistrictTypeCode(ByVal districtTypeCode As String)
            Me.districtTypeCode = districtTypeCode
        End Sub

        ''' <summary>区分支給限度基準額を取得します（保持しているインスタンスそのもの）。</summary>
        Public Function GetInsuranceDivisionPayLimitBase() As InsuranceDivisionPayLimitBase
            Return Me.divisionPayLimitBase
        End Function

        ''' <summary>すべての介護保険サービスを取得します。</summary>
        Public Function GetInsuranceServices() As IList
            ' serviceList is only ever the InsuranceServiceList built in the constructor, so this
            ' returns its read-only value list in key order.
            Return Me.serviceList.GetAllInsuranceServies()
        End Function

        ''' <summary>同じサービス種類コードの介護保険サービスを差し替えます。</summary>
        Public Sub ModifyInsuranceService(ByVal service As InsuranceService)
            ' Replaces the service with the same kind code, or adds it if the code is absent. The
            ' new service carries its own limit amounts, which are independent of
            ' divisionPayLimitBase.
            Me.serviceList.ModifyInsuranceService(service)
        End Sub

        ''' <summary>地域区分別単価のリストを取得します。</summary>
        Public Function GetInsuranceAreaPriceList() As IList
            Return Me.areaPriceList
        End Function

        ''' <summary>地域区分別単価のリストを設定します。</summary>
        Public Sub SetInsuranceAreaPriceList(ByVal areaPriceList As IList)
            ' Stores the caller's list reference itself, so later changes the caller makes to that
            ' list show here. Nothing is accepted and is then returned by the getter.
            Me.areaPriceList = areaPriceList
        End Sub

    End Class

End Namespace
