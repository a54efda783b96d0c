Imports DevExpress.XtraGrid.Views.Grid
Imports CCMDX.CCMToolTipCtrl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmBravaNixsMVMMarginMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Private mcFirm As String
    Private mCucat As String
    Private mbClose As Boolean
    Private lcDeleteRow As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
