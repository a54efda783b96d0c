' Holds part of a form whose constructor builds the designer controls before running form setup,
' and whose disposal releases designer components before base cleanup.
Imports System.ServiceModel

Imports TORVEDOR.clsLdmasterdetails

Partial Public Class frmLDBankMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    Private moData As TORVEDOR.clsLdmasterdetails = New TORVEDOR.clsLdmasterdetails()
    Private mcTrio As LocationTrio = Nothing
#Region " Windows Form Designer generated code "

    Public moCcmTooltip As CCMToolTipCtrl = New CCMToolTipCtrl

    Public pcDefaultfirm As String = String.Empty
    'Required by the Windows Form Designer

    Public Sub New()
        InitializeComponent()
        ' Called after InitializeComponent, so designer controls already exist when it runs.
        InitializeForm()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal, not during finalization.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
