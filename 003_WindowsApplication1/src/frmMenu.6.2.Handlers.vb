Imports DevExpress.XtraBars
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuSendFranking_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuSendFranking.ItemClick
        If Not Checkrole("SendFranking", "") Then Exit Sub
        ' This is set only after the role check passes and before the franking form opens, so a
        ' refused click leaves it unchanged.
        pSendfrankingCalled = "Y"
        MainformDisplay()
        frmClientfranking.MdiParent = Me
        frmClientfranking.Show()
        mnuSendFranking.Enabled = False
    End Sub

    Private Sub mnuCDSLImpBank_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuCDSLImpBank.ItemClick
        If Not Checkrole("Importcdslbankcd10", "") Then Exit Sub
        MainformDisplay()
        ' frmImpData is the same object in every import handler here, so pcImpexpOption is written
        ' before Show on each click. The value from the most recent click is the one the form
        ' holds.
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "BankDetails"
        frmImpData.Show()
        mnuCDSLImpBank.Enabled = False
    End Sub

    Private Sub mnuMasterPOADPA5_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuMasterPOADPA5.ItemClick
        MainformDisplay()
        frmImpData.MdiParent = Me
        ' The DPA5 and DPE4 POA master items write the same option string, so both leave
        ' frmImpData with the same option value.
        frmImpData.pcImpexpOption = "POA Setup Details"
        frmImpData.Show()
        mnuMasterPOADPA5.Enabled = False
    End Sub

    Private Sub mnuMasterPOADPE4_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuMasterPOADPE4.ItemClick
        MainformDisplay()
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "POA Setup Details"
        frmImpData.Show()
        mnuMasterPOADPE4.Enabled = False
    End Sub

    Private Sub mnuImpDPA5_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuImpDPA5.ItemClick
        If Not Checkrole("Importcdsldpa5", "BO Details DPA5") Then Exit Sub
        MainformDisplay()
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "BO Details DPA5"
        frmImpData.Show()
        mnuImpDPA5.Enabled = False
    End Sub

    Private Sub mnuImoDPE4_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuImoDPE4.ItemClick
        If Not Checkrole("Importcdsldpe4", "BO Details DPE4") Then Exit Sub
        MainformDisplay()
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "BO Details DPE4"
        frmImpData.Show()
        mnuImoDPE4.Enabled = False
    End Sub

    Private Sub mnuNsdlImpMaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuNsdlImpMaster.ItemClick
        If Not Checkrole("Importnsdlboresponce", "NSDL BO Response") Then Exit Sub
        MainformDisplay()
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "NSDL BO Response"
        frmImpData.Show()
        mnuNsdlImpMaster.Enabled = False
    End Sub

    Private Sub mnuPOALink_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuPOALink.ItemClick
        MainformDisplay()
        frmImpData.MdiParent = Me
        frmImpData.pcImpexpOption = "POA Link Details"
        frmImpData.Show()
        mnuPOALink.Enabled = False

    End Sub

End Class
