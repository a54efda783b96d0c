' Part of the form class: the constructor builds the designer-generated controls, Dispose releases
' the designer's component container, and the class holds private state fields.
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports CCMAuthentication
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels
Imports CCMService.Entity

Partial Public Class frmViewCkycReconcileData
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Private m_Is_Click As Boolean = False
    Private mfund_type As String = String.Empty
    Private m_imageno As String = String.Empty
    Dim m_quotation As Boolean = False
    Dim objmasterother As New TORVEDOR.clsMasterother

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Components are released only on an explicit dispose, not during finalization, and only
        ' if the designer created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs last, so the base form releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
