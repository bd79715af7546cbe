Namespace Master.TO

    ''' <summary>
    ''' 公費適用サービス種類クラス（公費ごとの、適用されるサービス種類とその対象）
    ''' </summary>
    Public Class PublicExpenseService
        ''' <summary>法別番号</summary>
        Private lawNo As String = String.Empty
        ''' <summary>適用開始年月（yyyyMM）</summary>
        Private startMonth As String = String.Empty
        ''' <summary>サービス種類コード</summary>
        Private serviceKindCode As String = String.Empty
        ''' <summary>サービス種類名称</summary>
        Private serviceKindName As String = String.Empty
        ''' <summary>明細の対象</summary>
        Private details As Boolean
        ''' <summary>緊急時施設療養費の対象</summary>
        Private urgent As Boolean
        ''' <summary>特定診療費の対象</summary>
        Private specificMedical As Boolean
        ''' <summary>食事の対象</summary>
        Private meal As Boolean
        ''' <summary>特定入所者介護サービス費の対象</summary>
        Private specificEntrance As Boolean

        ''' <summary>写しを作ります（値だけを持つので、浅い写しで全体が写る）。</summary>
        Public Function Clone() As PublicExpenseService
            ' MemberwiseClone copies every field, and the fields are Strings and Booleans that the
            ' setters replace rather than alter. So changing the clone leaves the original as it
            ' was: clone.SetMeal(True) does not change original.IsMeal(). DirectCast succeeds
            ' because MemberwiseClone returns an object of the same runtime type.
            Return DirectCast(Me.MemberwiseClone(), PublicExpenseService)
        End Function

        ''' <summary>サービス種類コードを取得します。</summary>
        Public Function GetServiceKindCode() As String
            ' Returns String.Empty on a new instance. SetServiceKindCode does not turn Nothing
            ' into an empty string, so after SetServiceKindCode(Nothing) this returns Nothing.
            Return Me.serviceKindCode
        End Function

        ''' <summary>サービス種類名称を取得します。</summary>
        Public Function GetServiceKindName() As String
            Return Me.serviceKindName
        End Function

        ''' <summary>明細の対象かを取得します。</summary>
        Public Function IsDetails() As Boolean
            ' The five target flags are separate Booleans that all start False, so a new instance
            ' covers none of them until the matching setters are called.
            Return Me.details
        End Function

        ''' <summary>緊急時施設療養費の対象かを取得します。</summary>
        Public Function IsUrgent() As Boolean
            Return Me.urgent
        End Function

        ''' <summary>特定診療費の対象かを取得します。</summary>
        Public Function IsSpecificMedical() As Boolean
            Return Me.specificMedical
        End Function

        ''' <summary>食事の対象かを取得します。</summary>
        Public Function IsMeal() As Boolean
            Return Me.meal
        End Function

        ''' <summary>特定入所者介護サービス費の対象かを取得します。</summary>
        Public Function IsSpecificEntrance() As Boolean
            Return Me.specificEntrance
        End Function

        ''' <summary>法別番号を設定します。</summary>
        Public Sub SetLawNo(ByVal lawNo As String)
            ' Set apart from the owning PublicExpense: AddPublicExpenseService neither copies nor
            ' compares the law number or start month, so keeping these equal to the owner's values
            ' is up to the caller.
            Me.lawNo = lawNo
        End Sub

        ''' <summary>適用開始年月（yyyyMM）を設定します。</summary>
        Public Sub SetStartMonth(ByVal startMonth As String)
            Me.startMonth = startMonth
        End Sub

        ''' <summary>サービス種類コードを設定します。</summary>
        Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
            Me.serviceKindCode = serviceKindCode
        End Sub

        ''' <summary>サービス種類名称を設定します。</summary>
        Public Sub SetServiceKindName(ByVal serviceKindName As String)
            Me.serviceKindName = serviceKindName
        End Sub

        ''' <summary>明細の対象かを設定します。</summary>
        Public Sub SetDetails(ByVal details As Boolean)
            Me.details = details
        End Sub

        ''' <summary>緊急時施設療養費の対象かを設定します。</summary>
        Public Sub SetUrgent(ByVal urgent As Boolean)
            Me.urgent = urgent
        End Sub

        ''' <summary>特定診療費の対象かを設定します。</summary>
        Public Sub SetSpecificMedical(ByVal specificMedical As Boolean)
            Me.specificMedical = specificMedical
        End Sub

        ''' <summary>食事の対象かを設定します。</summary>
        Public Sub SetMeal(ByVal meal As Boolean)
            Me.meal = meal
        End Sub

        ''' <summary>特定入所者介護サービス費の対象かを設定します。</summary>
        Public Sub SetSpecificEntrance(ByVal specificEntrance As Boolean)
            ' Stores this flag alone; setting one target flag never implies or clears another.
            Me.specificEntrance = specificEntrance
        End Sub

    End Class

End Namespace
