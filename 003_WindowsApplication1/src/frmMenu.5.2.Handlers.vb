Option Compare Text

Imports System.IO
Imports DevExpress.UserSkins
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports System.Security.Permissions
Imports WindowsApplication1.Email
Imports System.Threading
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each master screen follows the same steps: MainformDisplay, show the form as an MDI child of
    ''' this window, then disable the menu item. Disabling the item stops further clicks from
    ''' showing the form again.
    ''' </summary>
    Private Sub mnuNSDLFamily_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlfamily.ItemClick
        MainformDisplay()
        ' NSDL and CDSL use the same form class and differ only in the DpDetail they are given.
        ' Each click builds a new instance, unlike the default-instance forms above.
        Dim Frm As New FrmCDSLFamilymaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        Frm.MdiParent = Me
        Frm.Show()
        Me.mnunsdlfamily.Enabled = False
    End Sub

    Private Sub mnuCDSLFamily_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLFamily.ItemClick
        MainformDisplay()
        Dim Frm As New FrmCDSLFamilymaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        Frm.MdiParent = Me
        Frm.Show()
        Me.mnuCDSLFamily.Enabled = False
    End Sub

    Private Sub mnuNSDLBranch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlbranch.ItemClick
        MainformDisplay()
        Dim Frm As New FrmCDSLBranchMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        Frm.MdiParent = Me
        Frm.Show()
        Me.mnunsdlbranch.Enabled = False
    End Sub

    Private Sub mnuCDSLBranch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLBranch.ItemClick
        MainformDisplay()
        Dim Frm As New FrmCDSLBranchMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        Frm.MdiParent = Me
        Frm.Show()
        Me.mnuCDSLBranch.Enabled = False
    End Sub


    Private Sub mnuBank_ItemClick(ByVal sender As System.Object,
                                  ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBank.ItemClick
        ''rights
        Dim lcMenuName As String = "Importmicrdetails"
        Dim lcMenuCaption As String = "MICR-BankDetails"
        ' Checkrole is keyed by both the menu name and the caption. When it refuses, nothing is
        ' shown and no item is disabled.
        If Not Checkrole(lcMenuName, lcMenuCaption) Then ' gdvrights is false so exit the function
            Exit Sub
        End If
        ''rights
        MainformDisplay()
        frmImpData.MdiParent = Me
        'Bug-3114
        frmImpData.pcImpexpOption = "MICR-BankDetails(UTI)"
        frmImpData.Show()
        Me.mnuBank.Enabled = False
    End Sub

End Class
