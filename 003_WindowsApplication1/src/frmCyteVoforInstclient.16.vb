' Part of a DevExpress form class: it disposes designer components before base cleanup and
' declares form-level fields for other parts of the class.
Imports CCMSShell.LDCommnds
Imports CCMSShell.LDconnection
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, and the check skips a form that never
        ' created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Dim mcuact As String
    Dim mcRole As String
    Dim IsExiting As Boolean
    Dim mbTurnbrok As Boolean
    Dim mbjobbbrok As Boolean
    Dim mbExtrabrok As Boolean
    Dim mbDelbrok As Boolean
    Dim moJobbingdatatable As DataTable
End Class
