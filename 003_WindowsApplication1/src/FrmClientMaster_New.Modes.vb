' The client master as its menu items open and close it. The pieces that closed it wait (.78's close asks and turns the
' menu items back on, .64's closing turns the company items back on): Ctrl+X (.89) raises CloseForm, which nothing
' handled, and the items that opened the screen stayed off once it closed. The open client master goes under the
' program's two names for it: gfrmClientMaster, which the load and the tabs' handlers read, and goFrmClientMaster_New
' (generalmodule), which the PAN check's copy of the name into the KRA tab (generalmodule.15.PanCheck) and the
' mandatory-rule loops (generalmodule.13, which nothing calls) read and nothing else set. View NSDL MultiDP Record
' makes a hidden client master of its own (frmShowMultiDPNSDL.8's constructor), which takes both names; the one the
' user works in takes them back as it comes to the front (its activation, .6, waits too).
Imports DevExpress.XtraEditors

Partial Public Class FrmClientMaster_New
    Private Sub FrmClientMaster_New_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        gfrmClientMaster = Me
        goFrmClientMaster_New = Me
    End Sub

    ''' <summary>Ctrl+X: closes the client master once the user confirms.</summary>
    Private Sub CloseClientMaster() Handles Me.CloseForm
        If XtraMessageBox.Show("Do you want to Close Client Master ", "Confirmation", MessageBoxButtons.YesNo) = DialogResult.Yes Then Me.Close()
    End Sub

    ''' <summary>The menu items that open the client master, and the company items its opening turned off, are free again.</summary>
    Private Sub FrmClientMaster_New_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dim loMenu = TryCast(MdiParent, frmMenu)
        If loMenu Is Nothing Then Exit Sub
        For Each loItem As DevExpress.XtraBars.BarItem In New DevExpress.XtraBars.BarItem() {loMenu.mnucompparameter, loMenu.mnCompany, loMenu.mnumandatory, loMenu.mnuResetDisplay, loMenu.MastInfo, loMenu.Clientinfoforretransmit, loMenu.ClientInfoforacchange}
            loItem.Enabled = True
        Next
    End Sub
End Class
