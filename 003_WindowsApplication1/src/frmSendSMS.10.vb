' Adds four private delegate types, each taking no arguments and returning nothing, to this form
' class.
Imports DevExpress.XtraEditors.Repository
Imports System.ServiceModel

Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Any parameterless Sub can be wrapped by these delegates.
    ''' </summary>
    Private Delegate Sub UiCallbackA()
    Private Delegate Sub UiCallbackB()
    Private Delegate Sub UiCallbackC()
    Private Delegate Sub UiCallbackD()
End Class
