' Partial user control implementing IServiceRegister; holds a registration flag and a warning
' form, and builds designer components when constructed.
Imports UI.CMN
Imports Helper
Namespace UI.SCR
Partial Public Class PreservationServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    Dim regist As Boolean = False

    ''' <summary>
    ''' Created once per control instance, before the constructor body calls InitializeComponent.
    ''' </summary>
    Dim ServiceDaysWarningForm As New ServiceDaysWarningForm

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
