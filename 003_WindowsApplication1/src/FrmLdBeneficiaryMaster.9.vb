Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created no container-owned components, so the
        ' check avoids a null reference. When disposing is False the call comes from finalization,
        ' and managed objects must not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This must run on both paths so the base form still releases its window handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Private mbClose As Boolean
    ''' <summary>
    ''' Declared Private, so only code in this class can attach handlers to or raise frmAdd. The
    ''' events below carry no modifier and so default to Public, open to any caller holding the
    ''' form.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler

    Private moDataTable As DataTable
    Private moDtFillgrid As DataTable
    Private moFirmNumber As String

End Class
