' Partial form class that builds the dealer master screen in its constructor and frees its
' designer components on dispose.
Imports DevExpress.XtraBars
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.Drawing.Imaging

Partial Public Class frmLDDealermaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    'Required by the Windows Form Designer

    Private clsLdmasterdetails As New TORVEDOR.clsLdmasterdetails
    Private m_pLocationTrio As LocationTrio = Nothing

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, so designer-created controls already exist.
        InitializeDealerMaster()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on explicit disposal and only if a container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
