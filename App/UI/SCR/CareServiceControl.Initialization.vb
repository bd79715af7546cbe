' Holds the control's per-instance fields and its constructor, which builds the designer-laid-out
' child controls through InitializeComponent.
Imports U_Common.CST
Imports CustomControl
Imports B_Ledger_Office_TO.TO
Imports B_Common.SCM_COM
Imports U_Common.UTL
Imports B_Common.MST
Imports U_Common.CLS
Imports B_ControlMaster_TO.TO
Imports U_Resource
Imports B_Common.SCM_ZAC
Imports B_Ledger_Office_TO.INTERFACE01
Imports B_Ledger_Office_TO
Imports B_Ledger_Insurance_TO

Namespace UI.SCR
Partial Public Class CareServiceControl
    Inherits System.Windows.Forms.UserControl
    Implements IServiceRegister

    Private regist As Boolean = False
    ''' <summary>
    ''' Created by the field initializer, so each control instance gets its own warning form.
    ''' </summary>
    Private ServiceDaysWarningForm As New ServiceDaysWarningForm

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
End Namespace
