Namespace Master.TO

    ''' <summary>
    ''' 公費クラス（法別番号と適用開始年月ごとの公費マスタ情報と、その公費適用サービス種類）
    ''' </summary>
    Public Class PublicExpense
        ''' <summary>優先順位</summary>
        Private priority As Short
        ''' <summary>法別番号</summary>
        Private lawNo As String = String.Empty
        ''' <summary>公費略称</summary>
        Private name As String = String.Empty
        ''' <summary>公費名称</summary>
        Private fullName As String = String.Empty
        ''' <summary>公費給付率（％）</summary>
        Private benefitsRate As Short
        ''' <summary>本人負担あり</summary>
        Private burden As Boolean
        ''' <summary>適用開始年月（yyyyMM）</summary>
        Private startMonth As String = String.Empty
        ''' <summary>適用終了年月（yyyyMM）</summary>
        Private endMonth As String = String.Empty
        ''' <summary>生保単独のみ公費併用</summary>
        Private onlyLifeInsuranceWithPublicExpense As Boolean
        ''' <summary>削除不可（あらかじめ登録されている公費）</summary>
        Private undeletable As Boolean
        ''' <summary>公費適用サービス種類（PublicExpenseService の一覧、追加順）</summary>
        Private publicExpenseServices As IList = New ArrayList()

        ''' <summary>優先順位を取得します。</summary>
        Public Function GetPriority() As Short
            ' A Short with no initializer, so a new PublicExpense reports 0 until SetPriority is
            ' called; how the number ranks one expense against another is left to the callers.
            Return Me.priority
        End Function

        ''' <summary>法別番号を取得します。</summary>
        Public Function GetLawNo() As String
            ' Returns what SetLawNo last stored. The field starts as String.Empty, but the setters
            ' in this class keep Nothing as Nothing, so after SetLawNo(Nothing) this getter
            ' returns Nothing rather than an empty string.
            Return Me.lawNo
        End Function

        ''' <summary>公費略称を取得します。</summary>
        Public Function GetName() As String
            Return Me.name
        End Function

        ''' <summary>公費名称を取得します。</summary>
        Public Function GetFullName() As String
            Return Me.fullName
        End Function

        ''' <summary>公費給付率（％）を取得します。</summary>
        Public Function GetBenefitsRate() As Short
            ' Held as a plain Short percentage, so 90 stands for 90 percent. SetBenefitsRate does
            ' no range check, so values below 0 or above 100 are kept as given.
            Return Me.benefitsRate
        End Function

        ''' <summary>本人負担の有無を取得します。</summary>
        Public Function IsBurden() As Boolean
            Return Me.burden
        End Function

        ''' <summary>適用開始年月（yyyyMM）を取得します。</summary>
        Public Function GetStartMonth() As String
            Return Me.startMonth
        End Function

        ''' <summary>適用終了年月（yyyyMM）を取得します。</summary>
        Public Function GetEndMonth() As String
            ' Start and end months are separate strings with no format check. Nothing compares
            ' them, so an end month earlier than the start month is stored as given.
            Return Me.endMonth
        End Function

        ''' <summary>生保単独のみ公費併用かを取得します。</summary>
        Public Function IsOnlyLifeInsuranceWithPublicExpense() As Boolean
            Return Me.onlyLifeInsuranceWithPublicExpense
        End Function

        ''' <summary>
        ''' 削除不可フラグを取得します。
        ''' </summary>
        ''' <returns>True：あらかじめ登録されている公費で、削除できない（画面はこのとき WKW021 を出す）</returns>
        Public Function IsUndeletable() As Boolean
            Return Me.undeletable
        End Function

        ''' <summary>公費適用サービス種類の一覧を取得します（Nothing にはならない）。</summary>
        Public Function GetPublicExpenseServices() As IList
            ' Returns the live ArrayList itself, not a copy, so Add or Remove on the returned list
            ' changes this PublicExpense. Elements come back typed as Object and must be cast to
            ' PublicExpenseService.
            Return Me.publicExpenseServices
        End Function

        ''' <summary>優先順位を設定します。</summary>
        Public Sub SetPriority(ByVal priority As Short)
            Me.priority = priority
        End Sub

        ''' <summary>法別番号を設定します。</summary>
        Public Sub SetLawNo(ByVal lawNo As String)
            Me.lawNo = lawNo
        End Sub

        ''' <summary>公費略称を設定します。</summary>
        Public Sub SetName(ByVal name As String)
            Me.name = name
        End Sub

        ''' <summary>公費名称を設定します。</summary>
        Public Sub SetFullName(ByVal fullName As String)
            Me.fullName = fullName
        End Sub

        ''' <summary>公費給付率（％）を設定します。</summary>
        Public Sub SetBenefitsRate(ByVal benefitsRate As Short)
            Me.benefitsRate = benefitsRate
        End Sub

        ''' <summary>本人負担の有無を設定します。</summary>
        Public Sub SetBurden(ByVal burden As Boolean)
            Me.burden = burden
        End Sub

        ''' <summary>適用開始年月（yyyyMM）を設定します。</summary>
        Public Sub SetStartMonth(ByVal startMonth As String)
            Me.startMonth = startMonth
        End Sub

        ''' <summary>適用終了年月（yyyyMM）を設定します。</summary>
        Public Sub SetEndMonth(ByVal endMonth As String)
            Me.endMonth = endMonth
        End Sub

        ''' <summary>生保単独のみ公費併用かを設定します。</summary>
        Public Sub SetOnlyLifeInsuranceWithPublicExpense(ByVal onlyLifeInsuranceWithPublicExpense As Boolean)
            ' Each flag has its own field and setter, so setting this one leaves IsBurden and
            ' IsUndeletable unchanged.
            Me.onlyLifeInsuranceWithPublicExpense = onlyLifeInsuranceWithPublicExpense
        End Sub

        ''' <summary>削除不可フラグを設定します（True：削除できない）。</summary>
        Public Sub SetUndeletable(ByVal undeletable As Boolean)
            Me.undeletable = undeletable
        End Sub

        ''' <summary>公費適用サービス種類を末尾に追加します。</summary>
        Public Sub AddPublicExpenseService(ByVal publicExpenseService As PublicExpenseService)
            ' ArrayList.Add appends at the end and accepts duplicates and Nothing. Adding the same
            ' PublicExpenseService twice leaves two entries that refer to one object.
            Me.publicExpenseServices.Add(publicExpenseService)
        End Sub

        ''' <summary>公費適用サービス種類を取り除きます。</summary>
        Public Sub RemovePublicExpenseService(ByVal publicExpenseService As PublicExpenseService)
            ' ArrayList.Remove deletes only the first element equal to the argument and does
            ' nothing if none matches. Under Object's default Equals, a Clone of a listed item is
            ' a different object and would not be removed.
            Me.publicExpenseServices.Remove(publicExpenseService)
        End Sub

    End Class

End Namespace
