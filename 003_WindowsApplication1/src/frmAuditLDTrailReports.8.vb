Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, where other managed
        ' objects must not be touched, so the component container is released only on an
        ' explicit Dispose; it stays Nothing if the designer created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is disposed last so that the form's own controls and window handle
        ' are released after the components that may depend on them.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Private mCucat As String

    Private mbFormClose As Boolean
    Private mDataexists As Boolean
    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so raising frmExit or frmExcel is
    ''' harmless if the owner never subscribes.
    ''' </summary>
    Public Event frmExit As frmExitEventHandler
    Public Event frmExcel As frmExcelEventHandler

End Class
