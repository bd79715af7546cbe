' Declares what a service-registration control must provide so that callers can drive it without
' knowing its concrete type: default, insert and update modes, checking entries against a sheet,
' and moving data between its fields and a CareService.
Imports Solratra.Kani.Jigyosyo.Business.Master.TO

Namespace Solratra.Kani.Jigyosyo.UI.Master
''' <summary>
''' Control登録、analysis,_算用
''' </summary>
''' <remarks></remarks>
Public Interface IServiceRegister
    Function CanRegist() As Boolean
    Function AssembleCareService() As CareService
    Function GetServiceType() As ServiceType
    Sub SetDefaultMode()
    Sub SetInsertMode()
    Sub SetUpdateMode()
    Sub ClearGrpTouroku()
    Sub CheckData(ByVal isNew As Boolean, ByVal editting As Boolean, ByVal dataModel As FarPoint.Win.Spread.Model.ISheetDataModel)
    Sub SetAllControlBackColor(ByVal color As System.Drawing.Color)
    Sub SetServiceKindData()
    Sub SetService(ByVal service As CareService)

End Interface
End Namespace
