' Handles menu clicks on the MDI main form by opening child forms inside it. Each report item
' creates a fresh report form and sets pnMenuIndex before Show, so several copies of one report
' can be open at once, told apart only by that index. The franking, journal-transfer and
' client-code items first exit for the user "bsladmin", and two of them also need
' clsCV.CallWebServiceFoCom to return True. Those three then close the active child with
' CloseActiveForm, show a shared form instance and disable their own menu item. Option Compare
' Text makes the user name check case-insensitive, so "BSLADMIN" also exits.
Option Compare Text

Imports DevExpress.XtraTreeList.Win32
Imports System.Web.UI
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Behaviors.Common
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports CCMService.Common

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm


#Region "                      ** First Branch ** "

    Private Sub mnuReceiveFranking_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuReceiveFranking.ItemClick
        ' Returning here leaves the active child form and this menu item as they were.
        If pnUserName = "bsladmin" Then Exit Sub
        Dim lgUrl As String
        Dim lgBasUrl As String
        lgUrl = "./Branch/NewLtr/frmFrankingInwardNew"
        lgBasUrl = ""
        ' The check runs before CloseActiveForm, so a False result keeps the current child form
        ' open.
        If clsCV.CallWebServiceFoCom(lgUrl, lgBasUrl) = False Then
            Exit Sub
        End If
        ' pncall is set before the form is shown, so it holds this text while
        ' frmFrankingInwardNew1 is open.
        pncall = "Receiving against Franking"
        CloseActiveForm()
        frmFrankingInwardNew1.MdiParent = Me
        frmFrankingInwardNew1.Show()
        ' Disabling the item stops a second click from showing the same shared form instance
        ' again, and this handler never enables it again.
        mnuReceiveFranking.Enabled = False
    End Sub

    Private Sub mnuAgentReport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport2.ItemClick
        ' Each click builds a new frmRptAll. mnuutireport2 passes index 5, while mnuutireport3,
        ' mnuutirpt12 and mnuutireport6 pass 6, 7 and 8.
        Dim x As New frmRptAll
        x.MdiParent = Me
        x.pnMenuIndex = 5
        x.Show()
    End Sub

    Private Sub mnuidbi_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

    End Sub
    Private Sub mnuidbiclientdetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbiclientdetails.ItemClick
        ' This shows the shared frmidbiClientdetails instance without closing the active child or
        ' disabling the menu item, so a repeat click shows that same instance again with index 11.
        frmidbiClientdetails.MdiParent = Me
        frmidbiClientdetails.pnMenuIndex = 11
        frmidbiClientdetails.Show()
    End Sub

    Private Sub mnuEvlaliaWelcome_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        frmEvlaliaWelcome.MdiParent = Me
        frmEvlaliaWelcome.pnMenuIndex = 13
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmEvlaliaWelcome.Show()
    End Sub

    ''' <summary>
    ''' This runs for mnuEvlaliaWelcome clicks and opens the welcome form with index 14. All four
    ''' letter menu items are disabled so none can open it again while it is showing.
    ''' </summary>
    Private Sub mnumodificationLet_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEvlaliaWelcome.ItemClick
        frmEvlaliaWelcome.MdiParent = Me
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmEvlaliaWelcome.pnMenuIndex = 14
        frmEvlaliaWelcome.Show()
    End Sub

    Private Sub mnuutireport3_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport3.ItemClick
        Dim x As New frmRptAll
        x.MdiParent = Me
        x.pnMenuIndex = 6
        x.Show()
    End Sub

    Private Sub mnuutireport4_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport4.ItemClick
        ' Across their six handlers, the new frmComRpt_new forms get indices 20, 9, 10, 15, 16 and
        ' 18, which do not follow menu order.
        Dim x As New frmComRpt_new
        x.MdiParent = Me
        x.pnMenuIndex = 20
        x.Show()
    End Sub

    Private Sub mnuutirpt12_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt12.ItemClick
        Dim x As New frmRptAll
        x.MdiParent = Me
        x.pnMenuIndex = 7
        x.Show()
    End Sub

    Private Sub mnuutireport6_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport6.ItemClick
        Dim x As New frmRptAll
        x.MdiParent = Me
        x.pnMenuIndex = 8
        x.Show()
    End Sub

    Private Sub mnuutirpt11_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt11.ItemClick
        Dim x As New frmComRpt_new
        x.MdiParent = Me
        x.pnMenuIndex = 9
        x.Show()

    End Sub

    Private Sub mnuutirpt10_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt10.ItemClick
        Dim x As New frmComRpt_new
        x.MdiParent = Me
        x.pnMenuIndex = 10
        x.Show()
    End Sub

    Private Sub mnuutirpt9_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt9.ItemClick
        Dim x As New frmComRpt_new
        x.MdiParent = Me
        x.pnMenuIndex = 15
        x.Show()
    End Sub

    Private Sub mnuutirpt8_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt8.ItemClick
        Dim x As New frmComRpt_new
        x.MdiParent = Me
        x.pnMenuIndex = 16
        x.Show()
    End Sub

    Private Sub mnuutireport13_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport13.ItemClick
        Dim x As New frmComRpt_new
        x.MdiParent = Me
        x.pnMenuIndex = 18
        x.Show()
    End Sub

    Private Sub mnujrgJVTransfer_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnujrgJVTransfer.ItemClick
        If pnUserName = "bsladmin" Then Exit Sub
        ' No web service check is made here, so after the user name test the active child is
        ' closed straight away.
        CloseActiveForm()
        frmJOVoucherTransfer.MdiParent = Me
        frmJOVoucherTransfer.Show()
        mnujrgJVTransfer.Enabled = False
    End Sub


    Private Sub mnuEditClCode_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEditClCode.ItemClick
        If pnUserName = "bsladmin" Then Exit Sub
        Dim lgUrl As String
        Dim lgBasUrl As String

        ' This path goes to CallWebServiceFoCom with an empty lgBasUrl, the same way the franking
        ' handler passes its path.
        lgUrl = "./Audit/NewAudit/frmLdsEdit"
        lgBasUrl = ""
        If clsCV.CallWebServiceFoCom(lgUrl, lgBasUrl) = False Then
            Exit Sub
        End If

        CloseActiveForm()
        frmLdsEdit.MdiParent = Me
        frmLdsEdit.Show()
        mnuEditClCode.Enabled = False
    End Sub

#End Region


End Class
