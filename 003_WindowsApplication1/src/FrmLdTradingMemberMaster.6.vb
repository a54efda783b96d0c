Imports CCMService.Entity
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.ComponentModel
Imports ZENSATRO.Core

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmLdTradingMemberMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, not from the finalizer. The
        ' container stays Nothing if the designer added nothing that needs it, so the check avoids
        ' a null reference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths so the form and its child controls are always released. It stays
        ' after the container is disposed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    ' Data Verible

    ' Date Verible

    ' Other Verible
    Private mbclose As Boolean

End Class
