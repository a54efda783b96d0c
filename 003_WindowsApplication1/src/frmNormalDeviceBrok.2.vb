' Builds the form's designer controls and then runs InitForm in each constructor, optionally
' storing a caller-supplied string first, and disposes designer components on teardown.
Imports Oracle.ManagedDataAccess.Client
Imports TORVEDOR
Imports CCMService.Entity
Partial Public Class frmNormalDeviceBrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    Private Ldmasterdetails As clsLdmasterdetails = New clsLdmasterdetails
    Public pcNormalDeviceBrok As String = String.Empty
    Private Property IsPreviewKeyDown As Boolean = False

    Public Sub New()
        InitializeComponent()
        InitForm()
    End Sub

    Public Sub New(ByVal pcNormalDeviceBrok As String)
        InitializeComponent()
        ' The value is assigned before InitForm, so it is already set while InitForm runs.
        Me.pcNormalDeviceBrok = pcNormalDeviceBrok
        InitForm()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components may be Nothing, so it is only disposed when it exists.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
