Namespace Master.TO

    ''' <summary>
    ''' サービスの算定制御の設定を表します。
    ''' </summary>
    Public Class ServiceControlConfiguration
        ''' <summary>サービス日数区分</summary>
        Private serviceDayType As String = String.Empty
        ''' <summary>支給限度額対象区分</summary>
        Private supplyLimitType As String = String.Empty
        ''' <summary>緊急時算定区分</summary>
        Private emergencyCalcType As String = String.Empty
        ''' <summary>夜間区分</summary>
        Private overnightType As String = String.Empty
        ''' <summary>相談区分</summary>
        Private consultationType As String = String.Empty
        ''' <summary>サービス条件</summary>
        Private serviceCondition As String = String.Empty
        ''' <summary>外部サービス種類コード</summary>
        Private externalServiceKindCode As String = String.Empty

        ''' <summary>サービス日数区分を取得します。</summary>
        Public Function GetServiceDayType() As String
            ' Every field here starts as String.Empty and every setter turns Nothing into
            ' String.Empty, so no getter in this class returns Nothing.
            Return Me.serviceDayType
        End Function

        ''' <summary>サービス日数区分を設定します。</summary>
        Public Sub SetServiceDayType(ByVal serviceDayType As String)
            ' Only Nothing is replaced. Any other text is stored unchanged, with no trimming,
            ' length check or code-list check.
            Me.serviceDayType = If(serviceDayType, String.Empty)
        End Sub

        ''' <summary>支給限度額対象区分を取得します。</summary>
        Public Function GetSupplyLimitType() As String
            Return Me.supplyLimitType
        End Function

        ''' <summary>支給限度額対象区分を設定します。</summary>
        Public Sub SetSupplyLimitType(ByVal supplyLimitType As String)
            ' Setting one type never resets another; each value lives in its own field.
            Me.supplyLimitType = If(supplyLimitType, String.Empty)
        End Sub

        ''' <summary>緊急時算定区分を取得します。</summary>
        Public Function GetEmergencyCalcType() As String
            Return Me.emergencyCalcType
        End Function

        ''' <summary>緊急時算定区分を設定します。</summary>
        Public Sub SetEmergencyCalcType(ByVal emergencyCalcType As String)
            ' Kept as a String, so codes such as "1" and "01" count as different values here.
            Me.emergencyCalcType = If(emergencyCalcType, String.Empty)
        End Sub

        ''' <summary>夜間区分を取得します。</summary>
        Public Function GetOvernightType() As String
            Return Me.overnightType
        End Function

        ''' <summary>夜間区分を設定します。</summary>
        Public Sub SetOvernightType(ByVal overnightType As String)
            Me.overnightType = If(overnightType, String.Empty)
        End Sub

        ''' <summary>相談区分を取得します。</summary>
        Public Function GetConsultationType() As String
            Return Me.consultationType
        End Function

        ''' <summary>相談区分を設定します。</summary>
        Public Sub SetConsultationType(ByVal consultationType As String)
            Me.consultationType = If(consultationType, String.Empty)
        End Sub

        ''' <summary>サービス条件を取得します。</summary>
        Public Function GetServiceCondition() As String
            ' VB ignores case, so inside this class the name serviceCondition binds to this String
            ' field, not to the ServiceCondition class. Using that class from here needs a
            ' qualified name.
            Return Me.serviceCondition
        End Function

        ''' <summary>サービス条件を設定します。</summary>
        Public Sub SetServiceCondition(ByVal serviceCondition As String)
            Me.serviceCondition = If(serviceCondition, String.Empty)
        End Sub

        ''' <summary>外部サービス種類コードを取得します。</summary>
        Public Function GetExternalServiceKindCode() As String
            Return Me.externalServiceKindCode
        End Function

        ''' <summary>外部サービス種類コードを設定します。</summary>
        Public Sub SetExternalServiceKindCode(ByVal externalServiceKindCode As String)
            ' The last setter keeps the same rule: Nothing becomes String.Empty and any other
            ' string is kept exactly as given.
            Me.externalServiceKindCode = If(externalServiceKindCode, String.Empty)
        End Sub

    End Class

End Namespace
