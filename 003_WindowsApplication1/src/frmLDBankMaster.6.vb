' Holds the bank master form's location field and overrides Dispose to release designer components
' before the base cleanup.
Imports CCMService.Entity
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout
Imports CCMService
Imports CCMUpdate
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmLDBankMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    'Required by the Windows Form Designer

    Dim moLocCombo As LocationTrio

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped during finalization, or when no component container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so base cleanup always happens.
        MyBase.Dispose(disposing)
    End Sub
End Class
