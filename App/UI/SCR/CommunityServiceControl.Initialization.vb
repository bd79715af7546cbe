' Constructor starts the control unregistered, creates its warning form, then builds the designer
' layout.
Option Explicit On

Namespace UI.SCR
Partial Public Class CommunityServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    Public Sub New()
        regist = False
        ' Each control instance gets its own new warning form.
        Me.ServiceDaysWarningForm = New ServiceDaysWarningForm()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

End Class
End Namespace
