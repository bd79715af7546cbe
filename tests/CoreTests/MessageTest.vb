Imports Business.ControlMaster.TO
Imports Util.Resource
Imports Xunit

Public Class MessageTest

    <Fact>
    Public Sub MessageByCodeWithPrefixAndParameters()
        Dim resource As UIMessageResource = UIMessageResource.GetInstance()
        ' The message comes back as the code in brackets, a newline, then the text, and the EKD002
        ' entry carries the error icon.
        Dim message As UIMessage = resource.GetUIMessage("EKD002")
        Assert.Equal("[EKD002]" & Environment.NewLine & "データベースの処理に失敗しました。", message.GetMessage())
        Assert.Equal(Windows.Forms.MessageBoxIcon.Error, message.GetIcon())
        ' The parameter "(3日)" lands right after "設定されています。" and before a newline, so that
        ' placeholder ends a line of the stored text.
        Dim withParameter As String = resource.GetUIMessage("WK0050", New String() {"(3日)"}).GetMessage()
        Assert.StartsWith("[WK0050]" & Environment.NewLine, withParameter)
        Assert.Contains("設定されています。(3日)" & Environment.NewLine, withParameter)
    End Sub

    <Fact>
    Public Sub MissingCodeRaisesResourceNotFound()
        ' An unknown code throws ResourceNotFoundException instead of returning Nothing.
        Assert.Throws(Of ResourceNotFoundException)(Sub() UIMessageResource.GetInstance().GetUIMessage("NONE99"))
    End Sub

    <Fact>
    Public Sub ExchangeInfoIdentificationNames()
        ' Each of the four exchange-info codes maps to its own name constant; "7111" is also the
        ' identification number the DAO test inserts.
        Assert.Equal(ClaimDataDefinition.InvoiceName, ClaimDataDefinition.GetExchangeInfoIdentificationName("7111"))
        Assert.Equal(ClaimDataDefinition.BenefitName, ClaimDataDefinition.GetExchangeInfoIdentificationName("8121"))
        Assert.Equal(ClaimDataDefinition.ReexaminationName, ClaimDataDefinition.GetExchangeInfoIdentificationName("71B1"))
        Assert.Equal(ClaimDataDefinition.EnterpriseName, ClaimDataDefinition.GetExchangeInfoIdentificationName("7113"))
    End Sub

End Class
