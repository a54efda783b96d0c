' Handles ribbon-menu clicks on the main MDI form by opening child master, terminal and report
' windows. Most handlers follow one pattern: leave at once when glCompCode equals "LBRK", call
' frmClientVerify, make the default form instance a child of this form, show it, then disable the
' clicked item so that item cannot show the window again. Some handlers first pass a permission
' check through glCheckPasswordGrant, GetClientPassGrant or IsMenuAllowed, or set shared globals
' before showing the form. Option Compare Text makes every string comparison here
' case-insensitive, so "lbrk" also matches. Popup marshals SetValue onto the UI thread.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit

Imports WindowsApplication1.clsSubs

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Last value returned by GetClientPassGrant; written only in
    ''' mnuClientUnverifyRetransmit_ItemClick and kept at form level between clicks.
    ''' </summary>
    Dim IsPassGrant As String

#Region "Console Event"


    ''' <summary>
    ''' Opens the analyst master through CheckFormOpen, passing the target type, this menu item and
    ''' the Analyst purpose both as a direct argument and inside the constructor argument array.
    ''' </summary>
    Private Sub mnuLdAnalystMast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdAnalystMast.ItemClick

        If glCompCode = "LBRK" Then Exit Sub
        Dim lcParentFolder, lcSubFolder As String

        lcParentFolder = "CALVITRO AMSS"
        lcSubFolder = "DALRIMEX Analyst Master"

        ' The folder pair names the permission entry to check; a False result ends the click
        ' before any window is created.
        If glCheckPasswordGrant(lcParentFolder, lcSubFolder) = False Then Exit Sub

        Call CheckFormOpen(GetType(FrmLDCourOrIntroOrAnalystMaster), Me.mnuLdAnalystMast, "", FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Analyst, New Object() {FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Analyst})

    End Sub

    ''' <summary>
    ''' Opens the client-unverify form in UpdateToUnverify mode, but only when GetClientPassGrant
    ''' returns "LBRK" and IsMenuAllowed("", "N"c) is True; if either check fails the click does
    ''' nothing visible.
    ''' </summary>
    Private Sub mnuClientUnverifyRetransmit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientUnverifyRetransmit.ItemClick

        If glCompCode = "LBRK" Then Exit Sub

        IsPassGrant = GetClientPassGrant()

        If IsPassGrant = "LBRK" Then
            If IsMenuAllowed("", "N"c) Then

                Call frmClientVerify()

                My.Forms.frmClientUnverify.MdiParent = Me
                My.Forms.frmClientUnverify.Form_Purpose = frmClientUnverify.FormPurpose.UpdateToUnverify
                My.Forms.frmClientUnverify.Show()
                ' Disables mnuClientUnverify along with this item; nothing in this file turns
                ' either back on.
                mnuClientUnverify.Enabled = False
                mnuClientUnverifyRetransmit.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unlike the master handlers, this one has no company check and does not disable its item. It
    ''' builds a new frmComRpt_new on each click, so repeated clicks open separate report windows.
    ''' </summary>
    Private Sub mnurptutifatca_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptutifatca.ItemClick

        Call frmClientVerify()

        Dim frmtest As New frmComRpt_new
        frmtest.MdiParent = Me
        ' pnMenuIndex is set before Show, so the value is already in place when the form's Load
        ' runs.
        frmtest.pnMenuIndex = 31
        frmtest.Show()

    End Sub

    Private Sub mnuldDepositoryMast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldDepositoryMast.ItemClick

        If glCompCode = "LBRK" Then Exit Sub

        Call frmClientVerify()

        My.Forms.FrmLDDepositoryMast.MdiParent = Me
        My.Forms.FrmLDDepositoryMast.Show()
        ' Disabling the item keeps later clicks from calling Show again on the same default
        ' instance; nothing in this file re-enables it.
        mnuldDepositoryMast.Enabled = False
    End Sub

    Private Sub mnuldDebarredEntityMast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldDebarredEntityMast.ItemClick

        If glCompCode = "LBRK" Then Exit Sub

        Call frmClientVerify()

        My.Forms.frmLDDebarredEntMast.MdiParent = Me
        My.Forms.frmLDDebarredEntMast.Show()
        mnuldDebarredEntityMast.Enabled = False
    End Sub

    Private Sub mnuldBenefiaryMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldBenefiaryMaster.ItemClick

        If glCompCode = "LBRK" Then Exit Sub

        Call frmClientVerify()

        My.Forms.FrmLDBenefiaryMaster.MdiParent = Me
        My.Forms.FrmLDBenefiaryMaster.Show()
        mnuldBenefiaryMaster.Enabled = False
    End Sub


    ''' <summary>
    ''' gbInvestorServApprove is reset and gsClientInfoforacchange is set to "E" before the form is
    ''' shown, so both shared globals already hold these values when frmClientInfoforaccchange
    ''' loads.
    ''' </summary>
    Private Sub ClientInfoforacchange_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ClientInfoforacchange.ItemClick
        gbInvestorServApprove = False
        gsClientInfoforacchange = "E"

        ' Three menu items are disabled in this handler. Clientinfoforretransmit is disabled even
        ' before frmClientVerify runs, whereas the other handlers disable only the clicked item
        ' and do so after showing the form.
        Clientinfoforretransmit.Enabled = False
        Call frmClientVerify()

        MastInfo.Enabled = False
        ClientInfoforacchange.Enabled = False

        My.Forms.frmClientInfoforaccchange.MdiParent = Me
        My.Forms.frmClientInfoforaccchange.Show()
    End Sub

    Private Sub mnuCDSLSubFamily_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLSubFamily.ItemClick

        If glCompCode = "LBRK" Then Exit Sub

        Call frmClientVerify()

        My.Forms.FrmCdslSubFamily.MdiParent = Me
        My.Forms.FrmCdslSubFamily.Show()
        mnuCDSLSubFamily.Enabled = False
    End Sub

    Private Sub mnucdslzonal_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucdslzonal.ItemClick

        If glCompCode = "LBRK" Then Exit Sub
        Call frmClientVerify()

        My.Forms.FrmCdslZoneMast.MdiParent = Me
        My.Forms.FrmCdslZoneMast.Show()
        mnucdslzonal.Enabled = False
    End Sub

    Private Sub mnucdslregion_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucdslregion.ItemClick

        If glCompCode = "LBRK" Then Exit Sub

        Call frmClientVerify()

        My.Forms.FrmCdslRegionMast.MdiParent = Me
        My.Forms.FrmCdslRegionMast.Show()
        mnucdslregion.Enabled = False
    End Sub

    Private Sub mnuCDSLRemissier_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLRemissier.ItemClick

        If glCompCode = "LBRK" Then Exit Sub

        Call frmClientVerify()

        My.Forms.FrmCdslRemissierMast.MdiParent = Me
        My.Forms.FrmCdslRemissierMast.Show()
        mnuCDSLRemissier.Enabled = False
    End Sub


    ''' <summary>
    ''' The Try block means a failure in the permission check, frmClientVerify or the form display
    ''' goes to ShowErrorMessage, with this form passed along, instead of escaping the event
    ''' handler.
    ''' </summary>
    Private Sub mnukraexportindotexformat_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnukraexportindotexformat.ItemClick
        Try

            If glCompCode = "LBRK" Then Exit Sub

            Dim lcParentFolder, lcSubFolder As String

            lcParentFolder = "Clients"
            lcSubFolder = "KRA Export As INDO/TEX"

            If glCheckPasswordGrant(lcParentFolder, lcSubFolder) = False Then Exit Sub

            Call frmClientVerify()

            My.Forms.frmCliInfoformatfromCons.MdiParent = Me
            ' pcImpExpOption is assigned before Show, so the form sees it when it loads.
            My.Forms.frmCliInfoformatfromCons.pcImpExpOption = ""
            My.Forms.frmCliInfoformatfromCons.Show()
            mnukraexportindotexformat.Enabled = False

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

    Private Sub mnubravaNixsMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnubravaNixsMaster.ItemClick
        If glCompCode = "LBRK" Then Exit Sub

        Call frmClientVerify()

        My.Forms.FrmLdDeriMast.MdiParent = Me
        My.Forms.FrmLdDeriMast.Show()
        mnubravaNixsMaster.Enabled = False
    End Sub


    Private Sub mnuLdBackOfficeTerminal_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdBackOfficeTerminal.ItemClick
        If glCompCode = "LBRK" Then Exit Sub

        Call frmClientVerify()

        My.Forms.FrmLDBackOfficeTerminal.MdiParent = Me
        My.Forms.FrmLDBackOfficeTerminal.Show()
        mnuLdBackOfficeTerminal.Enabled = False
    End Sub

    Private Sub mnuLdCTCLTerminal_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdCTCLTerminal.ItemClick

        If glCompCode = "LBRK" Then Exit Sub

        Call frmClientVerify()

        My.Forms.FrmLDCTCLTerminal.MdiParent = Me
        My.Forms.FrmLDCTCLTerminal.Show()
        mnuLdCTCLTerminal.Enabled = False

    End Sub

#End Region

#Region "Popup form"

    ''' <summary>
    ''' When called from a worker thread, runs SetValue on the UI thread through a synchronous
    ''' Invoke and discards the returned object. When called on the UI thread, InvokeRequired is
    ''' False and nothing runs.
    ''' </summary>
    Private Sub Popup()
        Try
            If Me.InvokeRequired Then
                Dim b As Object = Me.Invoke(New MethodInvoker(AddressOf SetValue))
            End If
        Catch exp As Exception
            ' Exceptions are not rethrown; only the message is kept in mTempMsgString1.
            Me.mTempMsgString1 = exp.Message
        End Try
    End Sub

#End Region

End Class
