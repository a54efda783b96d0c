' Members that frmInward (Inward/Outward) needs and no built piece holds.
Partial Public Class frmInward
    ' The menu item that opens the screen (IMenuDetails), as the toolbar and the action audit read it; the code piece
    ' .20, which stays out, gives another program's main form's item (frmMain, which no file declares).
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuInOutMaster
        End Get
    End Property

    ' The open Inward/Outward screen, which the constructor keeps under the other program's global name
    ' (A.Functions.InwardForm of A\Functions.Screens.vb, which stays out of the build).
    Private NotInheritable Class GlobalVariables
        Public Shared InwardForm As frmInward
    End Class
End Class
