' Declares the designer-managed part of a DevExpress form that inherits FrmLdBase. It holds the
' layout items and editor controls, builds them in the constructor and releases its component
' container on disposal.
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports CCMService.Common
Imports LdSchil

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLdExchangeCreation
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Holds designer-created non-control components, and is disposed only when disposing is true
    ''' and it was created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SimpleLabelItem12 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents leCCCMCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtMembershipCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleLabelItem13 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem14 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ctxtClearingCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem

    Dim objldclsLdmasterdetails As New TORVEDOR.clsLdmasterdetails
    Private objMasterdetails As A.cc7d6dbea71a291482d379e528044d237

    Public Sub New()
        InitializeComponent()
        ' InitializeComponent runs first so the controls already exist when InitializeFormSettings
        ' is called.
        InitializeFormSettings()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' Base-class disposal runs whether or not disposing is true.
        MyBase.Dispose(disposing)
    End Sub
End Class
