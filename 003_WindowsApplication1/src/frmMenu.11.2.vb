' Menu handlers for the main MDI window. Each item click may first pass a role check through
' CheckRole, then calls MainformDisplay, opens a child form under this form and usually disables
' its own menu item. Report items open frmcomrpt or frmRptAll and pick the report with a
' pnMenuIndex number. Other items open either a form's VB default instance or a new instance that
' is given an option string. CheckFormOpen and CCMCreateInstance reuse an open child of a given
' type when a named property on it equals a wanted value, and otherwise build one by reflection
' with constructor arguments. Check_Checker decides maker/checker rights from tblUserlevel and
' shows a role alert when access is refused. Option Compare Text makes every string = comparison
' in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraTreeList
Imports System.ServiceModel
Imports DevExpress.XtraEditors.ButtonEdit
Imports DevExpress.Utils

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True when the user may perform the action coded by lcoption, where V, U, T and R
    ''' pair with the verify, unverify, transmit and retransmit messages below. When lcchkmaker is
    ''' "Y", any non-maker level is also refused. The result starts as False, so every path that
    ''' does not set True refuses access.
    ''' </summary>
    Private Function Check_Checker(ByVal lcoption As String, Optional ByVal lcchkmaker As Char = "N"c) As Boolean
        Dim lcuserlevel As String
        Dim lcqrystring As String
        Dim lcMessage As String = ""
        Dim lcroleMessage As String = ""
        Check_Checker = False
        lcroleMessage = ""
        ' These gCompanyinfo(16) codes, a DBA user and the ZENSATRO user id skip the level lookup
        ' and are always allowed, without a database call.
        If gCompanyinfo(16) = "0002" Or gCompanyinfo(16) = "0022" Or gCompanyinfo(16) = "0033" Or gcDBAUser = "Y" Then
            Check_Checker = True
            Exit Function
        ElseIf gcUserId = "ZENSATRO" Then
            Check_Checker = True
            Exit Function
        End If

        ' The user id has each apostrophe doubled before it is concatenated into the SQL literal.
        ' For example, an id AB'C becomes 'AB''C', so the quote cannot end the string early.
        lcqrystring = " "
        lcqrystring = lcqrystring & " Select tbluserlevel.cUserLevel as cUserLevel, tbluserlevel.cOperator as cOperator "
        lcqrystring = lcqrystring & " from tblUserlevel tblUserlevel Where tbluserlevel.cOperator='" & Replace(gcUserId, "'", "''") & "' "

        Dim LdSelect1 As DataTable
        ' The query runs with the session's user, password and first connection string. The status
        ' text left in lcMessage decides the outcome, and a "99" prefix is treated as a successful
        ' read.
        LdSelect1 = LD_DataTable(lcqrystring, gcUserId, gcUserPass, gcDataString(0), lcMessage)
        ' For any other status prefix, the function returns False without a message box or role
        ' alert.
        If lcMessage.Substring(0, 2) = "99" Then
            ' With no tblUserlevel row, the box is shown and Check_Checker stays False. The role
            ' alert below therefore also opens, with an empty message.
            If LdSelect1.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Check User In Menu Level", "ZENSATRO", MessageBoxButtons.OK)
                Check_Checker = False
            Else
                ' Only the first row is read. Trim and Option Compare Text make " maker " or
                ' "Maker" match "MAKER" as well.
                lcuserlevel = Trim(LdSelect1.Rows(0).Item("cUserLevel").ToString)
                ' Example: level MAKER with lcoption "T" sets "Maker Cannot Transmit Form" and
                ' returns False.
                If lcuserlevel = "MAKER" Then
                    If lcoption = "V" Then
                        lcroleMessage = "Maker Cannot Verify Form"
                    ElseIf lcoption = "U" Then
                        lcroleMessage = "Maker Cannot Unverify Form"
                    ElseIf lcoption = "T" Then
                        lcroleMessage = "Maker Cannot Transmit Form"
                    ElseIf lcoption = "R" Then
                        lcroleMessage = "Maker Cannot Retransmit Form"
                    End If
                    ' A maker is refused for every option. Options other than the four letters
                    ' leave the message empty.
                    Check_Checker = False
                Else
                    ' Example: level CHECKER with the default lcchkmaker "N" returns True. The
                    ' same user called with "Y" is refused with the rights message.
                    If lcchkmaker = "Y" Then
                        lcroleMessage = "Checker Does not have rights of this form"
                        Check_Checker = False
                    Else
                        Check_Checker = True
                    End If
                End If
            End If
            If Check_Checker = False Then
                ' Frame 0 is Check_Checker itself, so frame 1 is its caller. The caller method's
                ' reflected type name is passed to GetFormInstance, and the object returned
                ' becomes the owner handed to the alert.
                Dim lcfrmst As New StackTrace
                Dim frmName As Object = Nothing
                frmName = GetFormInstance(lcfrmst.GetFrame(1).GetMethod().ReflectedType.Name)
                lcfrmst = Nothing
                Dim obj As New RoleMessageForm
                obj.ShowAlert(frmName, lcroleMessage)
            End If
        Else
        End If
        Return Check_Checker
    End Function

    ''' <summary>
    ''' pnMenuIndex tells frmcomrpt which report to build (27 here, 28, 19 and 29 in the next
    ''' handlers). A new instance is made on each click and the item stays enabled, so several
    ''' report windows can be open at once.
    ''' </summary>
    Private Sub mnurptutipoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptutipoa.ItemClick
        Call MainformDisplay()
        Dim lcfrm As New frmcomrpt
        lcfrm.MdiParent = Me
        lcfrm.pnMenuIndex = 27
        lcfrm.Show()
    End Sub

    Private Sub mnurptutisa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptutisa.ItemClick
        Call MainformDisplay()
        Dim lcfrm As New frmcomrpt
        lcfrm.MdiParent = Me
        lcfrm.pnMenuIndex = 28
        lcfrm.Show()
    End Sub

    ''' <summary>
    ''' Unlike the neighbouring report items, this one opens without calling MainformDisplay first.
    ''' </summary>
    Private Sub mnuutirpt7_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt7.ItemClick

        Dim lcfrm As New frmcomrpt
        lcfrm.MdiParent = Me
        lcfrm.pnMenuIndex = 19
        lcfrm.Show()
    End Sub

    Private Sub mnurptkra_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptkra.ItemClick
        Call MainformDisplay()
        Dim lcfrm As New frmcomrpt
        lcfrm.MdiParent = Me
        lcfrm.pnMenuIndex = 29
        lcfrm.Show()
    End Sub

    ''' <summary>
    ''' This report uses frmRptAll rather than frmcomrpt, with index 30.
    ''' </summary>
    Private Sub mnurptageing_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptageing.ItemClick
        Call MainformDisplay()
        Dim lcfrm As New frmRptAll
        lcfrm.MdiParent = Me
        lcfrm.pnMenuIndex = 30
        'pnmenuindex=30 ---ageing report
        lcfrm.Show()
    End Sub

    ''' <summary>
    ''' The menu item is disabled only after CheckRole returns True. A refused user leaves it
    ''' enabled and nothing else happens.
    ''' </summary>
    Private Sub mnuclcrossverify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclcrossverify.ItemClick
        Dim lcmenuname As String = "Clientcrossverify"
        Dim lcformName As String = "Client Cross Verify"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            mnuclcrossverify.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Courier, introducer and analyst share one form class. The same FormPurpose value is passed
    ''' both as the condition CheckFormOpen matches on the FormName property and as the constructor
    ''' argument for a new instance.
    ''' </summary>
    Private Sub mnuLDCourier_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDCourier.ItemClick
        Dim lcmenuname As String = "LdCourier"
        Dim lcformName As String = "LD Courier"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            CheckFormOpen(GetType(FrmLDCourOrIntroOrAnalystMaster), mnuLDCourier, "FormName", FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Courier, New Object() {FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Courier})
        End If
    End Sub

    Private Sub mnuLDIntroducer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDIntroducer.ItemClick
        Dim lcmenuname As String = "LdIntroducer"
        Dim lcformName As String = "LD Introducer Creation"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            CheckFormOpen(GetType(FrmLDCourOrIntroOrAnalystMaster), mnuLDIntroducer, "FormName", FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Introducer, New Object() {FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Introducer})
        End If
    End Sub

    Private Sub mnuLdAnalystMast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdAnalystMast.ItemClick
        Dim lcmenuname As String = "LdAnalyst"
        Dim lcformName As String = "LD Analyst Creation"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            CheckFormOpen(GetType(FrmLDCourOrIntroOrAnalystMaster), mnuLdAnalystMast, "FormName", FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Analyst, New Object() {FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Analyst})
        End If
    End Sub

    ''' <summary>
    ''' Builds an instance of pType from the executing assembly by its full name. With no pArgs the
    ''' parameterless constructor is used; otherwise the overload with an argument array picks a
    ''' constructor matching pArgs, case-sensitive on the name. Assembly.CreateInstance returns
    ''' Nothing when the type is not in this assembly.
    ''' </summary>
    Public Function CCMCreateInstance(pType As System.Type, Optional pArgs() As Object = Nothing) As Object
        If pArgs Is Nothing Then
            Return Reflection.Assembly.GetExecutingAssembly().CreateInstance(pType.FullName)
        Else
            Return System.Reflection.Assembly.GetExecutingAssembly().CreateInstance(pType.FullName, False, Reflection.BindingFlags.Default, Nothing, pArgs, Nothing, Nothing)
        End If
    End Function
    ''' <summary>
    ''' Shows a child form of pType, reusing an open one whose property named pVariableToChk equals
    ''' pCondition, or else creating one with pArgs. It then stamps pCondition onto that property,
    ''' disables pFrmMenu and returns the form as a late-bound Object.
    ''' </summary>
    Public Function CheckFormOpen(pType As System.Type, Optional ByRef pFrmMenu As DevExpress.XtraBars.BarItem = Nothing, Optional ByRef pVariableToChk As Object = Nothing, Optional pCondition As Object = Nothing, Optional pArgs() As Object = Nothing) As Object
        Dim lstOpenforms = Me.MdiChildren.ToList
        Dim lstStart As List(Of Form)
        Dim lstBack As Object = Nothing

        If lstOpenforms.Count > 0 Then
            ' Forms are matched on the short type name, compared without case under Option Compare
            ' Text, so the namespace plays no part.
            lstStart = lstOpenforms.FindAll(Function(frmstr) frmstr.GetType.Name = pType.Name)
            Dim chkObj As Object = Nothing

            If lstStart.Count > 0 Then
                Try
                    ' Only the first open form of the type is tested. Example: an open analyst
                    ' form has FormName = Analyst; clicking Courier compares Analyst to Courier,
                    ' finds no match, and a new Courier instance is built even if a Courier form
                    ' sits later in the list.
                    If lstStart.Item(0).GetType().GetProperty(pVariableToChk).GetValue(lstStart.Item(0), Nothing).Equals(pCondition) Then chkObj = lstStart.Item(0)

                Catch ex As Exception
                    ' When the property read throws, the property name itself is compared with
                    ' pCondition. This happens when the property is missing, since GetProperty
                    ' then returns Nothing, or when the name is Nothing, since GetProperty throws
                    ' on a null name.
                    If pVariableToChk = pCondition Then chkObj = lstStart.Item(0)
                End Try
            End If

            ' The matched form is reused when there is one; otherwise a new instance is built from
            ' pType and pArgs.
            lstBack = IIf(chkObj Is Nothing, CCMCreateInstance(pType, pArgs), chkObj)
        Else
            lstBack = CCMCreateInstance(pType, pArgs)
        End If
        Call MainformDisplay()
        ' lstBack is an Object, so MdiParent, Show and GetType resolve at run time on whatever
        ' form was returned.
        lstBack.MdiParent = Me
        If Not (pVariableToChk Is Nothing) Then
            Try
                ' The condition is written back into the property, so a later CheckFormOpen for
                ' the same purpose finds this form on its first-match test.
                lstBack.GetType.GetProperty(pVariableToChk).SetValue(lstBack, pCondition, Nothing)
            Catch ex As Exception
                ' pVariableToChk is ByRef, so a caller's variable would receive pCondition. The
                ' handlers here pass a string literal, which VB copies to a temporary, so nothing
                ' outside changes.
                pVariableToChk = pCondition
            End Try
        End If
        lstBack.Show()
        ' The menu item is disabled after Show, and only when one was passed.
        If Not pFrmMenu Is Nothing Then pFrmMenu.Enabled = False

        Return lstBack
    End Function

    Private Sub mnuIpMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuIpMaster.ItemClick
        Dim lcmenuname As String = "LDCtclIPMaster"
        Dim lcformName As String = ""

        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            ' FrmLdIPMaster here is the VB default instance, one shared object per form type.
            ' Disabling the item stops further clicks from reaching that same instance.
            FrmLdIPMaster.MdiParent = Me
            FrmLdIPMaster.Show()
            mnuIpMaster.Enabled = False
        End If
    End Sub

    Private Sub mnuctclbranchcode_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuctclbranchcode.ItemClick
        Dim lcmenuname As String = "LDCtclBranchGroup"
        Dim lcformName As String = ""

        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            FrmLdCtclBranch.MdiParent = Me
            FrmLdCtclBranch.Show()
            mnuctclbranchcode.Enabled = False
        End If
    End Sub

    Private Sub mnubranchctclmaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnubranchctclmaster.ItemClick
        Dim lcmenuname As String = "LDBranchCtclLimit"
        Dim lcformName As String = ""
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            FrmldBranchCtclLimit.MdiParent = Me
            FrmldBranchCtclLimit.Show()
            mnubranchctclmaster.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This item, like several below, opens its form with no CheckRole gate.
    ''' </summary>
    Private Sub mnuldrelation_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldrelation.ItemClick
        Call MainformDisplay()
        frmLDRelationshipMaster.MdiParent = Me
        frmLDRelationshipMaster.Show()
        mnuldrelation.Enabled = False
    End Sub

    Private Sub mnuAccountGroup_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAccountGroup.ItemClick
        Call MainformDisplay()
        frmLDAccGroupMaster.MdiParent = Me
        frmLDAccGroupMaster.Show()
        mnuAccountGroup.Enabled = False
    End Sub

    Private Sub mnuLDNarrationMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDNarrationMaster.ItemClick
        Dim lcmenuname As String = "LdNarration"
        Dim lcformName As String = "LD Narration"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            FrmLdNarrationmaster.MdiParent = Me
            FrmLdNarrationmaster.Show()
            mnuLDNarrationMaster.Enabled = False
        End If
    End Sub

    Private Sub mnuAuditDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAuditDetails.ItemClick
        Call MainformDisplay()
        frmauditqueryclient.MdiParent = Me
        frmauditqueryclient.Show()
        mnuAuditDetails.Enabled = False
    End Sub

    ''' <summary>
    ''' A new frmAuditLDReports is made with the "LDClient" option. MainformDisplay is not called,
    ''' yet the item is still disabled after Show.
    ''' </summary>
    Private Sub mnuldclbrokreport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldclbrokreport.ItemClick
        Dim lcfrm As New frmAuditLDReports
        lcfrm.MdiParent = Me
        lcfrm.mcoption = "LDClient"
        lcfrm.Show()
        mnuldclbrokreport.Enabled = False
    End Sub


    Private Sub mnuexchangecreation_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuexchangecreation.ItemClick
        Call MainformDisplay()
        FrmLdExchangeCreation.MdiParent = Me
        FrmLdExchangeCreation.Show()
        mnuexchangecreation.Enabled = False
    End Sub

    Private Sub mnubooktypesetup_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnubooktypesetup.ItemClick
        Call MainformDisplay()
        FrmLdBookTypeSetup.MdiParent = Me
        FrmLdBookTypeSetup.Show()
        mnubooktypesetup.Enabled = False
    End Sub

    Private Sub mnuldsubgrpmaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldsubgrpmaster.ItemClick
        Dim lcmenuname As String = "LdSubgroup"
        Dim lcformName As String = "LD Subgroup"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            frmLdSubgroupmaster.MdiParent = Me
            frmLdSubgroupmaster.Show()
            mnuldsubgrpmaster.Enabled = False
        End If
    End Sub

    Private Sub mnuLDAutomateEmail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDAutomateEmail.ItemClick
        Dim lcmenuname As String = "LdAutomateemail"
        Dim lcformName As String = "LD Automate Email"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            FrmLdAutomateEmail.MdiParent = Me
            FrmLdAutomateEmail.Show()
            mnuLDAutomateEmail.Enabled = False
        End If

    End Sub

    Private Sub mnuldclbrokaudittrailrpt_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldclbrokaudittrailrpt.ItemClick
        Call MainformDisplay()
        frmAuditLDTrailReports.MdiParent = Me
        frmAuditLDTrailReports.Show()
        mnuldclbrokaudittrailrpt.Enabled = False
    End Sub

    Private Sub mnuIpandBranchMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuIpandBranchMaster.ItemClick
        Dim lcmenuname As String = "LDCtclIPBranch"
        Dim lcformName As String = ""
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            FrmLdIpAndBranchMaster.MdiParent = Me
            FrmLdIpAndBranchMaster.Show()
            mnuIpandBranchMaster.Enabled = False
        End If

    End Sub

    Private Sub mnuBrokslabverify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBrokslabverify.ItemClick
        Dim lcmenuname As String = "Brokslabverify"
        Dim lcformName As String = "Brokerage Slab Verify"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            FrmBrokerageSlabverify.MdiParent = Me
            mnuBrokslabverify.Enabled = False
            FrmBrokerageSlabverify.Show()
        End If
    End Sub

    ''' <summary>
    ''' The mail-merge item has no role check and is never disabled, so repeated clicks call Show on
    ''' the same default instance.
    ''' </summary>
    Private Sub mnuMailmerge_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMailmerge.ItemClick
        Call MainformDisplay()
        FrmMailMergeNewRichedit.MdiParent = Me
        FrmMailMergeNewRichedit.Show()
    End Sub

    Private Sub mnuclverifyforbrokmodification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclverifyforbrokmodification.ItemClick
        Dim lcmenuname As String = "ClientBrokVerify"
        Dim lcformName As String = "Client Brokerage Slab Verify"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            ' This local variable shares its name with the default-instance form used in
            ' mnuBrokslabverify, but holds a new frmLDBrokSlabClientverify set to "Verify".
            Dim FrmBrokerageSlabverify As New frmLDBrokSlabClientverify
            FrmBrokerageSlabverify.mcOption = "Verify"
            FrmBrokerageSlabverify.MdiParent = Me
            FrmBrokerageSlabverify.Show()
            mnuclverifyforbrokmodification.Enabled = False
        End If
    End Sub

    Private Sub mnucltransmitbrokmodification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucltransmitbrokmodification.ItemClick
        Dim lcmenuname As String = "ClientBrokTransmit"
        Dim lcformName As String = "Client Brokerage Slab Transmit"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            ' This is the same form class as the verify item, switched to transmit behaviour by
            ' mcOption "Transmit".
            Dim FrmBrokerageSlabTransmit As New frmLDBrokSlabClientverify
            FrmBrokerageSlabTransmit.mcOption = "Transmit"
            FrmBrokerageSlabTransmit.MdiParent = Me
            FrmBrokerageSlabTransmit.Show()
            mnucltransmitbrokmodification.Enabled = False
        End If
    End Sub
    Private Sub mnuBrokslabtransmit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBrokslabtransmit.ItemClick
        Dim lcmenuname As String = "Brokslabtransmit"
        Dim lcformName As String = "Brokerage Slab Transmit"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            FrmBrokerageSlabTransmit.MdiParent = Me
            mnuBrokslabtransmit.Enabled = False
            FrmBrokerageSlabTransmit.Show()
        End If
    End Sub

    Private Sub clverifyforretransm_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles clverifyforretransm.ItemClick
        Dim lcmenuname As String = "Transmittedclientverify"
        Dim lcformName As String = "Modified Client Verification"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            frmClientVerify.MdiParent = Me
            ' VerifyInfi is disabled along with this item, since both open frmClientVerify. The
            ' option string is assigned before Show, so it is already set when the form's Load
            ' runs on first display.
            VerifyInfi.Enabled = False
            frmClientVerify.gcVerifyoption = "Modified Client Verify"
            frmClientVerify.Show()
            clverifyforretransm.Enabled = False
        End If
    End Sub

    Private Sub mnuldcompany_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldcompany.ItemClick
        Call MainformDisplay()
        FrmLDCompanyMaster.MdiParent = Me
        FrmLDCompanyMaster.Show()
        mnuldcompany.Enabled = False
    End Sub

    Private Sub mnuldclbrokchange_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldclbrokchange.ItemClick
        Dim lcmenuname As String = "ClientBrokMaker"
        Dim lcformName As String = "Client Brokerage Slab Maker"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            ' The maker item opens FrmCyteVoforInstclient as a default instance after the
            ' ClientBrokMaker role check.
            FrmCyteVoforInstclient.MdiParent = Me
            FrmCyteVoforInstclient.Show()
            mnuldclbrokchange.Enabled = False
        End If
    End Sub

    Private Sub mnulduccregistration_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnulduccregistration.ItemClick
        Dim lcmenuname As String = "RalsaRioRegistration"
        Dim lcformName As String = ""

        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            FrmRalsaRioRegistration.MdiParent = Me
            FrmRalsaRioRegistration.Show()
            mnulduccregistration.Enabled = False
        End If
    End Sub

    Private Sub mnuIMPKRA_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuIMPKRA.ItemClick
        Dim lcmenuname As String = "ImportKraResponce"
        Dim lcformName As String = ""
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            frmImpData.MdiParent = Me
            ' frmImpData is one default instance shared with the DPS9 import item. Each menu
            ' overwrites pcImpexpOption before Show, so the last item clicked sets its mode.
            frmImpData.pcImpexpOption = "KRA Response"
            frmImpData.Show()
            mnuIMPKRA.Enabled = False
        End If


    End Sub

    Private Sub mnuImpdpb9_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpdpb9.ItemClick
        Dim lcmenuname As String = "Importcdsldpb9"
        Dim lcformName As String = "BO Details DPS9"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            frmImpData.MdiParent = Me
            ' This is the same frmImpData instance as the KRA import item, switched to "BO Details
            ' DPS9".
            frmImpData.pcImpexpOption = "BO Details DPS9"
            frmImpData.Show()
            mnuImpdpb9.Enabled = False
        End If
    End Sub
    Private Sub mnuPOAExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPOAExport.ItemClick
        Dim lcmenuname As String = "ExportPOA"
        Dim lcformName As String = "Export POA Details"
        Dim lcview As Boolean
        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            frmexpdata.MdiParent = Me
            ' frmexpdata is likewise a shared default instance. Its pcImpExpOption is set to
            ' "Export POA" here and to "NSDL POA Modification" by the next handler, and the latest
            ' click decides the mode.
            frmexpdata.pcImpExpOption = "Export POA"
            frmexpdata.Show()
            mnuPOAExport.Enabled = False
        End If
    End Sub

    Private Sub mnuexpnsdlmodclpoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuexpnsdlmodclpoa.ItemClick
        Dim lcmenuname As String = "NSDLPOASignModify"
        Dim lcformName As String = ""
        Dim lcview As Boolean
        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            frmexpdata.MdiParent = Me
            ' The same export form is reused for NSDL POA modification once the NSDLPOASignModify
            ' role check passes.
            frmexpdata.pcImpExpOption = "NSDL POA Modification"
            frmexpdata.Show()
            mnuexpnsdlmodclpoa.Enabled = False
        End If
    End Sub

End Class
