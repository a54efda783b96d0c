Imports System.Windows.Forms
Imports Xunit

' The CDSL and NSDL masters (group B-CDSL-NSDL-masters) as frmMenu opens them for the seeded user after the HO
' login, driven through their own toolbars against the local database (db/start.sh, db/125_cdsl_masters.sql).
' Needs an X display. The helpers are OtherMastersTests' (Opened, Doing, Click, Member, Type, Rows, Leave).
Partial Public Class CdslNsdlMastersTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    <Theory>
    <InlineData("mnuCDSLBranch", "FrmCDSLBranchMaster")>
    <InlineData("mnunsdlbranch", "FrmCDSLBranchMaster")>
    <InlineData("mnuCDSLCourierMaster", "FrmCDSLCourierMaster")>
    <InlineData("mnuNSDLCourierMaster", "FrmCDSLCourierMaster")>
    <InlineData("mnuCDSLDebarredEntityMast", "FrmCDSLDebarredEntityMaster")>
    <InlineData("mnuCDSLDebarredEntityMaster", "FrmCDSLDebarredEntityMaster")>
    <InlineData("mnuNSDLDebarredMaster", "FrmCDSLDebarredEntityMaster")>
    <InlineData("mnuCDSLDepositoryMaster", "FrmCDSLDepositoryMaster")>
    <InlineData("mnuCDSLFamily", "FrmCDSLFamilymaster")>
    <InlineData("mnunsdlfamily", "FrmCDSLFamilymaster")>
    <InlineData("mnuCDSLGeneralAccount", "FrmCDSLGeneralAccount")>
    <InlineData("mnuNSDLGeneralAccount", "FrmCDSLGeneralAccount")>
    <InlineData("mnuCDSLGroupMaster", "FrmCDSLGroupMaster")>
    <InlineData("mnuCDSLPromotersMast", "frmCDSLPromotersDefMasters")>
    <InlineData("mnuNSDLPromotersMaster", "frmCDSLPromotersDefMasters")>
    <InlineData("mnucdslregion", "FrmCDSLRegionMaster")>
    <InlineData("MnuCDSLRejectioMaster", "frmCDSLRejectionMaster")>
    <InlineData("mnuNSDLRejectionMast", "frmCDSLRejectionMaster")>
    <InlineData("mnuCDSLRemissier", "FrmCDSLRemissierMaster")>
    <InlineData("mnuCDSLSMSMessageDetails", "FrmCDSLSMSMessageDetails")>
    <InlineData("mnuCDSLSmsProvider", "FrmCDSLSmsProvider")>
    <InlineData("mnuCDSLSubFamily", "FrmCDSLSubFamily")>
    <InlineData("mnucdslzonal", "FrmCDSLZonalmaster")>
    <InlineData("mnuNSDLGroupMaster", "FrmNSDLGroupMaster")>
    <InlineData("mnuNSDLRegionMaster", "FrmNSDLRegionMaster")>
    <InlineData("mnuNSDLRemissier", "FrmNSDLRemissierMaster")>
    <InlineData("mnuNSDLSMSMessageDetails", "FrmNSDLSMSMessageDetails")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        Dim menu = OtherMastersTests.LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Any).GetValue(menu)
        Try
            Dim shown = OtherMastersTests.Doing(Sub() button.PerformClick())
            Dim opened = menu.MdiChildren.Where(Function(f) f.GetType().Name = screen AndAlso Not f.IsDisposed).ToList()
            Assert.True(opened.Count = 1 AndAlso opened(0).Visible, String.Join(" | ", shown))
            Assert.False(button.Enabled)
            Assert.True(shown.Count = 0, String.Join(" | ", shown))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            button.Enabled = True
        End Try
    End Sub
End Class
