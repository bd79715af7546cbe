Namespace Master.TO

    ''' <summary>
    ''' 介護サービス（単位数マスタの1行）を表します。キーはサービス提供種別、種類、項目、適用開始年月日です。
    ''' </summary>
    Public Class CareService
        Inherits Service

        ''' <summary>サービス提供種別</summary>
        Private serviceType As ServiceType
        ''' <summary>サービス種類コード</summary>
        Private serviceKindCode As String = String.Empty
        ''' <summary>サービス項目コード</summary>
        Private serviceItemCode As String = String.Empty
        ''' <summary>サービス略称</summary>
        Private serviceName As String = String.Empty
        ''' <summary>単位数（加算率は10倍、減算は負）</summary>
        Private unitage As Integer
        ''' <summary>処遇改善加算の単位数</summary>
        Private unitageSyoguksn As Integer
        ''' <summary>単位数識別</summary>
        Private unitageType As String = String.Empty
        ''' <summary>算定単位</summary>
        Private calcUnit As String = String.Empty
        ''' <summary>算定期間</summary>
        Private calcPriod As String = String.Empty
        ''' <summary>算定回数</summary>
        Private limitCount As Integer
        ''' <summary>非該当</summary>
        Private nonSupport As String = String.Empty
        ''' <summary>要介護1</summary>
        Private needOfCare1 As String = String.Empty
        ''' <summary>要介護2</summary>
        Private needOfCare2 As String = String.Empty
        ''' <summary>要介護3</summary>
        Private needOfCare3 As String = String.Empty
        ''' <summary>要介護4</summary>
        Private needOfCare4 As String = String.Empty
        ''' <summary>要介護5</summary>
        Private needOfCare5 As String = String.Empty
        ''' <summary>要支援1</summary>
        Private needOfSupport1 As String = String.Empty
        ''' <summary>要支援2</summary>
        Private needOfSupport2 As String = String.Empty
        ''' <summary>旧措置入所者</summary>
        Private oldMeasure As String = String.Empty
        ''' <summary>備考条件</summary>
        Private remarksCondition As String = String.Empty
        ''' <summary>DPC区分</summary>
        Private DPCFlag As String = String.Empty
        ''' <summary>進行支援</summary>
        Private progressSupport As String = String.Empty
        ''' <summary>検索条件の設定</summary>
        Private ReadOnly searchConfiguration As New ServiceSearchConfiguration()
        ''' <summary>制御の設定</summary>
        Private ReadOnly controlConfiguration As New ServiceControlConfiguration()
        ''' <summary>算定制約</summary>
        Private ReadOnly calcConstraint As New CalcConstraint()

        ''' <summary>このサービスが持つ検索条件の設定を取得します（設定した値は保存されます）。</summary>
        Public Function GetSearchConfiguration() As ServiceSearchConfiguration
            ' This hands out the object held in the ReadOnly field, not a copy, so callers change
            ' its settings in place; FindSampleBySyoguksn reads the addition class set this way.
            Return Me.searchConfiguration
        End Function

        ''' <summary>このサービスが持つ制御の設定を取得します（設定した値は保存されます）。</summary>
        Public Function GetControlConfiguration() As ServiceControlConfiguration
            ' ReadOnly fixes only the reference: the same configuration object stays with this
            ' service for its whole life, while its contents can be changed.
            Return Me.controlConfiguration
        End Function

        ''' <summary>このサービスが持つ算定制約を取得します（設定した値は保存されます）。</summary>
        Public Function GetCalcConstraint() As CalcConstraint
            ' Like the other configuration getters, this returns the single constraint object that
            ' was created with this service.
            Return Me.calcConstraint
        End Function

        ''' <summary>サービス提供種別を取得します。</summary>
        Public Function GetServiceType() As ServiceType
            ' The field has no initializer, so a new CareService, including the empty ones
            ' returned for "not found", holds ServiceType's default until it is set.
            Return Me.serviceType
        End Function

        ''' <summary>サービス提供種別を設定します。</summary>
        Public Sub SetServiceType(ByVal serviceType As ServiceType)
            ' VB names ignore case, so each setter's parameter hides the field of the same name;
            ' Me is what sends the assignment to the field.
            Me.serviceType = serviceType
        End Sub

        ''' <summary>サービス種類コードを取得します。</summary>
        Public Function GetServiceKindCode() As String
            Return Me.serviceKindCode
        End Function

        ''' <summary>サービス種類コードを設定します。</summary>
        Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
            ' Turning Nothing into String.Empty keeps an empty kind code as the single "no
            ' service" marker that callers test.
            Me.serviceKindCode = If(serviceKindCode, String.Empty)
        End Sub

        ''' <summary>サービス項目コードを取得します。</summary>
        Public Function GetServiceItemCode() As String
            Return Me.serviceItemCode
        End Function

        ''' <summary>サービス項目コードを設定します。</summary>
        Public Sub SetServiceItemCode(ByVal serviceItemCode As String)
            ' The item code is compared with = in GetEnterpriseServiceByTypeAndItem, and storing
            ' Nothing as empty keeps that comparison between two strings.
            Me.serviceItemCode = If(serviceItemCode, String.Empty)
        End Sub

        ''' <summary>サービス略称を取得します。</summary>
        Public Function GetServiceName() As String
            Return Me.serviceName
        End Function

        ''' <summary>サービス略称を設定します。</summary>
        Public Sub SetServiceName(ByVal serviceName As String)
            Me.serviceName = If(serviceName, String.Empty)
        End Sub

        ''' <summary>単位数（加算率は10倍、減算は負）を取得します。</summary>
        Public Function GetUnitage() As Integer
            ' Unitage is a plain Integer and can be negative; the getter returns it as stored,
            ' without any scaling.
            Return Me.unitage
        End Function

        ''' <summary>単位数（加算率は10倍、減算は負）を設定します。</summary>
        Public Sub SetUnitage(ByVal unitage As Integer)
            ' No range check is made, so zero, negative or very large values are all stored as
            ' given.
            Me.unitage = unitage
        End Sub

        ''' <summary>処遇改善加算の単位数を取得します。</summary>
        Public Function GetUnitageSyoguksn() As Integer
            Return Me.unitageSyoguksn
        End Function

        ''' <summary>処遇改善加算の単位数を設定します。</summary>
        Public Sub SetUnitageSyoguksn(ByVal unitageSyoguksn As Integer)
            ' This is kept apart from unitage and set on its own; neither value is derived from
            ' the other here.
            Me.unitageSyoguksn = unitageSyoguksn
        End Sub

        ''' <summary>単位数識別を取得します。</summary>
        Public Function GetUnitageType() As String
            Return Me.unitageType
        End Function

        ''' <summary>単位数識別を設定します。</summary>
        Public Sub SetUnitageType(ByVal unitageType As String)
            ' Like every string setter in this class, Nothing becomes String.Empty, so no string
            ' getter here returns Nothing.
            Me.unitageType = If(unitageType, String.Empty)
        End Sub

        ''' <summary>算定単位を取得します。</summary>
        Public Function GetCalcUnit() As String
            Return Me.calcUnit
        End Function

        ''' <summary>算定単位を設定します。</summary>
        Public Sub SetCalcUnit(ByVal calcUnit As String)
            Me.calcUnit = If(calcUnit, String.Empty)
        End Sub

        ''' <summary>算定期間を取得します。</summary>
        Public Function GetCalcPriod() As String
            Return Me.calcPriod
        End Function

        ''' <summary>算定期間を設定します。</summary>
        Public Sub SetCalcPriod(ByVal calcPriod As String)
            ' The name calcPriod is used as spelled for the field, the getter and the setter.
            Me.calcPriod = If(calcPriod, String.Empty)
        End Sub

        ''' <summary>算定回数を取得します。</summary>
        Public Function GetLimitCount() As Integer
            Return Me.limitCount
        End Function

        ''' <summary>算定回数を設定します。</summary>
        Public Sub SetLimitCount(ByVal limitCount As Integer)
            ' The count defaults to 0 and is stored without a check, so 0 cannot be told apart
            ' from a value that was never set.
            Me.limitCount = limitCount
        End Sub

        ''' <summary>非該当を取得します。</summary>
        Public Function GetNonSupport() As String
            Return Me.nonSupport
        End Function

        ''' <summary>非該当を設定します。</summary>
        Public Sub SetNonSupport(ByVal nonSupport As String)
            ' The care-level flags from here to needOfSupport2 are stored as given; this class
            ' does not interpret their values.
            Me.nonSupport = If(nonSupport, String.Empty)
        End Sub

        ''' <summary>要介護1を取得します。</summary>
        Public Function GetNeedOfCare1() As String
            Return Me.needOfCare1
        End Function

        ''' <summary>要介護1を設定します。</summary>
        Public Sub SetNeedOfCare1(ByVal needOfCare1 As String)
            Me.needOfCare1 = If(needOfCare1, String.Empty)
        End Sub

        ''' <summary>要介護2を取得します。</summary>
        Public Function GetNeedOfCare2() As String
            Return Me.needOfCare2
        End Function

        ''' <summary>要介護2を設定します。</summary>
        Public Sub SetNeedOfCare2(ByVal needOfCare2 As String)
            Me.needOfCare2 = If(needOfCare2, String.Empty)
        End Sub

        ''' <summary>要介護3を取得します。</summary>
        Public Function GetNeedOfCare3() As String
            Return Me.needOfCare3
        End Function

        ''' <summary>要介護3を設定します。</summary>
        Public Sub SetNeedOfCare3(ByVal needOfCare3 As String)
            Me.needOfCare3 = If(needOfCare3, String.Empty)
        End Sub

        ''' <summary>要介護4を取得します。</summary>
        Public Function GetNeedOfCare4() As String
            Return Me.needOfCare4
        End Function

        ''' <summary>要介護4を設定します。</summary>
        Public Sub SetNeedOfCare4(ByVal needOfCare4 As String)
            Me.needOfCare4 = If(needOfCare4, String.Empty)
        End Sub

        ''' <summary>要介護5を取得します。</summary>
        Public Function GetNeedOfCare5() As String
            Return Me.needOfCare5
        End Function

        ''' <summary>要介護5を設定します。</summary>
        Public Sub SetNeedOfCare5(ByVal needOfCare5 As String)
            Me.needOfCare5 = If(needOfCare5, String.Empty)
        End Sub

        ''' <summary>要支援1を取得します。</summary>
        Public Function GetNeedOfSupport1() As String
            Return Me.needOfSupport1
        End Function

        ''' <summary>要支援1を設定します。</summary>
        Public Sub SetNeedOfSupport1(ByVal needOfSupport1 As String)
            Me.needOfSupport1 = If(needOfSupport1, String.Empty)
        End Sub

        ''' <summary>要支援2を取得します。</summary>
        Public Function GetNeedOfSupport2() As String
            Return Me.needOfSupport2
        End Function

        ''' <summary>要支援2を設定します。</summary>
        Public Sub SetNeedOfSupport2(ByVal needOfSupport2 As String)
            Me.needOfSupport2 = If(needOfSupport2, String.Empty)
        End Sub

        ''' <summary>旧措置入所者を取得します。</summary>
        Public Function GetOldMeasure() As String
            Return Me.oldMeasure
        End Function

        ''' <summary>旧措置入所者を設定します。</summary>
        Public Sub SetOldMeasure(ByVal oldMeasure As String)
            ' The flag is kept as text, and its empty default is also what comes back after
            ' setting Nothing.
            Me.oldMeasure = If(oldMeasure, String.Empty)
        End Sub

        ''' <summary>備考条件を取得します。</summary>
        Public Function GetRemarksCondition() As String
            Return Me.remarksCondition
        End Function

        ''' <summary>備考条件を設定します。</summary>
        Public Sub SetRemarksCondition(ByVal remarksCondition As String)
            ' Whatever text is passed in is stored as is; this class does not parse or check it.
            Me.remarksCondition = If(remarksCondition, String.Empty)
        End Sub

        ''' <summary>DPC区分を取得します。</summary>
        Public Function GetDPCFlag() As String
            Return Me.DPCFlag
        End Function

        ''' <summary>DPC区分を設定します。</summary>
        Public Sub SetDPCFlag(ByVal DPCFlag As String)
            ' Without Me, DPCFlag here would mean the parameter, since case does not tell them
            ' apart, and the field would stay unchanged.
            Me.DPCFlag = If(DPCFlag, String.Empty)
        End Sub

        ''' <summary>進行支援を取得します。</summary>
        Public Function GetProgressSupport() As String
            Return Me.progressSupport
        End Function

        ''' <summary>進行支援を設定します。</summary>
        Public Sub SetProgressSupport(ByVal progressSupport As String)
            ' As with the other flags, the empty default means an unset value and an explicitly
            ' empty value read back the same.
            Me.progressSupport = If(progressSupport, String.Empty)
        End Sub

    End Class

End Namespace
