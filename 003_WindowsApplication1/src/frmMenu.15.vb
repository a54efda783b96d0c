' Menu handlers on the MDI main form open child forms, most of them only when pubOnlexchgCode
' differs from BseCashCde and newprocchk accepts a pair of date strings hard-coded in each
' handler. A handler that passes typically calls ReleaseAllForms, makes this window the form's
' MdiParent, shows the form and disables the clicked menu item. Most handlers use Visual Basic
' default form instances, so repeated clicks reach the same form object, while a few build a new
' form with New. CheckFormOpen, backed by CCMCreateInstance, is a reflection-based path that
' reuses an open child form of a given type when a named property matches, or else creates one.
' Option Compare Text makes string comparisons with = in this file case-insensitive, including the
' exchange-code checks.
Option Compare Text

Imports DevExpress.ClipboardSource.SpreadsheetML
Imports System.Windows.Forms
Imports System.ServiceModel
Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService.Entity
Imports Renci.SshNet
Imports System.Diagnostics.Eventing

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' No exchange or newprocchk gate here: every click releases the other forms and shows the
    ''' default instance of frmAuditDetails.
    ''' </summary>
    Private Sub mnuAuditDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAuditDetails.ItemClick
        ReleaseAllForms()
        frmAuditDetails.MdiParent = Me
        frmAuditDetails.Show()
        mnuAuditDetails.Enabled = False
    End Sub

    Private Sub mnuImpdpb9_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpdpb9.ItemClick
        Dim pubCTCLsrvrDate As String
        Dim pubDTCLsrvrdate As String = ""
        ' For BseCashCde nothing happens; otherwise the form opens only when newprocchk returns
        ' True, since the empty True branch of the inner If leaves a False result with no action.
        If pubOnlexchgCode = BseCashCde Then
            Exit Sub
        Else
            pubCTCLsrvrDate = "20231025"
            pubDTCLsrvrdate = "20231214"
            If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then
            Else
                ReleaseAllForms()
                frmExpImpdpb9.MdiParent = Me
                ' The option is set before Show, so it is already in place when the form first
                ' loads; the POA export handlers pass "E" to a different form.
                frmExpImpdpb9.pcImpexpOption = "I"
                frmExpImpdpb9.Show()
                mnuImpdpb9.Enabled = False
            End If
        End If
    End Sub

    Private Sub mnuMailmerge_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMailmerge.ItemClick
        If pubOnlexchgCode = BseCashCde Then Exit Sub

        ReleaseAllForms()
        holdformshelparameter1.MdiParent = Me
        holdformshelparameter1.Show()
    End Sub

    Private Sub mnuclverifyforbrokmodification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclverifyforbrokmodification.ItemClick
        If pubOnlexchgCode = BseCashCde Then
            Exit Sub
        Else
            Dim pubCTCLsrvrDate As String = "20220101"
            Dim pubDTCLsrvrdate As String = "20220101"
            If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then
            Else
                ReleaseAllForms()
                ' A new form object is built on every click, unlike the default-instance handlers;
                ' the verify and transmit items share this form type and differ only in the
                ' mcOption value.
                Dim frm As New frmLDBrokSlabClientverify
                frm.mcOption = "V"
                frm.MdiParent = Me
                frm.Show()
                mnuclverifyforbrokmodification.Enabled = False
            End If
        End If
    End Sub

    Private Sub mnucltransmitbrokmodification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucltransmitbrokmodification.ItemClick
        If pubOnlexchgCode = BseCashCde Then
            Exit Sub
        Else
            Dim pubCTCLsrvrDate As String = "20220101"
            Dim pubDTCLsrvrdate As String = "20220101"
            If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then
            Else
                ReleaseAllForms()
                Dim frm As New frmLDBrokSlabClientverify
                ' Same as the verify handler except for mcOption "T" and the menu item that gets
                ' disabled.
                frm.mcOption = "T"
                frm.MdiParent = Me
                frm.Show()
                mnucltransmitbrokmodification.Enabled = False
            End If
        End If
    End Sub

    Private Sub mnuldclbrokreport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldclbrokreport.ItemClick
        ' Unlike most handlers here, there is no exchange check and no ReleaseAllForms call;
        ' pubOption is set after MdiParent and before Show.
        Dim frm As New frmAuditLDReports
        frm.MdiParent = Me
        frm.pubOption = "V"
        frm.Show()
        mnuldclbrokreport.Enabled = False
    End Sub

    Private Sub mnuldclbrokchange_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldclbrokchange.ItemClick
        If pubOnlexchgCode = BseCashCde Then Exit Sub

        Dim pubCTCLsrvrDate As String = "20230901"

        Dim pubDTCLsrvrdate As String = "20230900"
        ' The False branch exits explicitly here, which has the same effect as the empty branches
        ' in the other handlers.
        If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then
            Exit Sub
        Else
            ReleaseAllForms()
            frmldclbrokchange.MdiParent = Me
            frmldclbrokchange.Show()
            mnuldclbrokchange.Enabled = False
        End If
    End Sub

    Private Sub mnulduccregistration_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnulduccregistration.ItemClick
        If pubOnlexchgCode = BseCashCde Then
            Exit Sub
        Else
            Dim pubCTCLsrvrDate As String = "20231211"
            Dim pubDTCLsrvrdate As String = ""
            If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then
            Else
                ReleaseAllForms()
                frmLduccregistration.MdiParent = Me
                frmLduccregistration.Show()
                mnulduccregistration.Enabled = False
            End If
        End If
    End Sub

    Private Sub mnuldclbrokaudittrailrpt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldclbrokaudittrailrpt.ItemClick
        ReleaseAllForms()
        frmldclbrokAuditTrailReport.MdiParent = Me
        frmldclbrokAuditTrailReport.Show()
        mnuldclbrokaudittrailrpt.Enabled = False
    End Sub

    Private Sub mnuPOAExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPOAExport.ItemClick
        Dim pubCTCLsrvrDate As String
        Dim pubDTCLsrvrdate As String
        If pubOnlexchgCode = BseCashCde Then
            Exit Sub
        Else
            pubCTCLsrvrDate = "20231025"
            pubDTCLsrvrdate = "20231030"
            If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then
            Else
                ReleaseAllForms()
                ' The same default instance of frmexpimpLDMF9 is opened by mnuexpnsdlmodclpoa with
                ' the same "E" option but a different second date string; only the item actually
                ' clicked is disabled.
                frmexpimpLDMF9.MdiParent = Me
                frmexpimpLDMF9.pcImpExpOption = "E"
                frmexpimpLDMF9.Show()
                mnuPOAExport.Enabled = False
            End If
        End If
    End Sub

    Private Sub mnuldsubgrpmaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldsubgrpmaster.ItemClick
        Dim pubCTCLsrvrDate As String
        Dim pubDTCLsrvrdate As String
        If pubOnlexchgCode = BseCashCde Then
            Exit Sub
        Else
            pubCTCLsrvrDate = "20231018"
            pubDTCLsrvrdate = ""
            If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then
            Else
                ReleaseAllForms()
                frmldsubgrpmaster.MdiParent = Me
                frmldsubgrpmaster.Show()
                mnuldsubgrpmaster.Enabled = False
            End If
        End If
    End Sub

    Private Sub mnuclcrossverify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclcrossverify.ItemClick
        Dim pubCTCLsrvrDate As String
        Dim pubDTCLsrvrdate As String
        If pubOnlexchgCode = BseCashCde Then
            Exit Sub
        Else
            pubCTCLsrvrDate = "20231022"
            pubDTCLsrvrdate = ""
            If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then
                Exit Sub
            Else
                ReleaseAllForms()
                mnuclcrossverify.Enabled = False
            End If
        End If
    End Sub

    Private Sub mnuexpnsdlmodclpoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuexpnsdlmodclpoa.ItemClick
        Dim pubCTCLsrvrDate As String
        Dim pubDTCLsrvrdate As String
        If pubOnlexchgCode = BseCashCde Then
            Exit Sub
        Else
            pubCTCLsrvrDate = "20231025"
            pubDTCLsrvrdate = ""
            If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then
            Else
                ReleaseAllForms()
                frmexpimpLDMF9.MdiParent = Me
                frmexpimpLDMF9.pcImpExpOption = "E"
                frmexpimpLDMF9.Show()
                mnuexpnsdlmodclpoa.Enabled = False
            End If
        End If
    End Sub

    Private Sub mnuLDCourier_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDCourier.ItemClick
        Dim pubCTCLsrvrDate = "20200901"
        Dim pubDTCLsrvrdate = "20200901"
        If pubOnlexchgCode = BseCashCde Then
            Exit Sub
        Else
            If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then Exit Sub
        End If
        ' Example: CheckFormOpen looks for an open FrmLDCourOrIntroOrAnalystMaster whose "name"
        ' property equals FormPurpose.Courier; if the first open form of that type was opened for
        ' Introducer, it does not match, so a new form is built with Courier as its constructor
        ' argument.
        CheckFormOpen(GetType(FrmLDCourOrIntroOrAnalystMaster), mnuLDCourier, "name", FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Courier, {FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Courier})
    End Sub

    Private Sub mnuLDAutomateEmail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDAutomateEmail.ItemClick
        If pubOnlexchgCode = BseCashCde Then
            Exit Sub
        Else
            Dim pubCTCLsrvrDate = "20200901"
            Dim pubDTCLsrvrdate = "20200901"
            If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then
            Else
                ReleaseAllForms()
                frmLDAutomatingEmail.MdiParent = Me
                frmLDAutomatingEmail.Show()
                mnuLDAutomateEmail.Enabled = False
            End If
        End If
    End Sub

    Private Sub mnuLDNarrationMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDNarrationMaster.ItemClick
        If pubOnlexchgCode = BseCashCde Then Exit Sub

        Dim pubCTCLsrvrDate = "20200901"
        Dim pubDTCLsrvrdate = "20200901"
        If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then Exit Sub
        ReleaseAllForms()
        frmldnarrationmaster.MdiParent = Me
        frmldnarrationmaster.Show()
        mnuLDNarrationMaster.Enabled = False
    End Sub

    Private Sub mnuldrelation_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldrelation.ItemClick
        If pubOnlexchgCode = BseCashCde Then
            Exit Sub
        Else
            ' Only the exchange gate applies; newprocchk is not consulted for this item.
            ReleaseAllForms()
            frmldnslreltnmaster.MdiParent = Me
            frmldnslreltnmaster.Show()
            mnuldrelation.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The type is looked up by its FullName in the executing assembly, so only types defined there
    ''' can be built; without pArgs the public parameterless constructor is used, with pArgs a
    ''' constructor matching the argument values, and the name match is case-sensitive (ignoreCase
    ''' False). Assembly.CreateInstance returns Nothing when the type is not found.
    ''' </summary>
    Public Function CCMCreateInstance(pType As Type, Optional pArgs() As Object = Nothing) As Object
        If pArgs Is Nothing Then
            Return System.Reflection.Assembly.GetExecutingAssembly().CreateInstance(pType.FullName)
        Else
            Return System.Reflection.Assembly.GetExecutingAssembly().CreateInstance(pType.FullName, False, System.Reflection.BindingFlags.Default, Nothing, pArgs, Nothing, Nothing)
        End If
    End Function

    Public Function CheckFormOpen(pType As Type, Optional ByRef pFrmMenu As DevExpress.XtraBars.BarItem = Nothing, Optional ByRef pVariableToChk As Object = Nothing, Optional pCondition As Object = Nothing, Optional pArgs() As Object = Nothing) As Object
        ' MdiChildren is copied into a list before any search or change to the open forms.
        Dim openForms As List(Of Form) = MdiChildren.ToList()
        Dim frmInstance As Object = Nothing
        If openForms.Count > 0 Then
            ' The match uses Is on the exact runtime type, so forms of derived types are not
            ' counted, and only the first match at index 0 is examined even when several are open.
            Dim matchingForms As List(Of Form) = openForms.FindAll(Function(frm) frm.GetType() Is pType)
            Dim existingForm As Object = Nothing
            If matchingForms.Count > 0 Then
                Try
                    ' The property named by pVariableToChk is read by reflection and compared with
                    ' Equals, so a boxed enum matches only when both type and value are equal; if
                    ' the property does not exist, GetProperty returns Nothing and the GetValue
                    ' call throws, which lands in the Catch.
                    If matchingForms(0).GetType().GetProperty(CStr(pVariableToChk)).GetValue(matchingForms(0), Nothing).Equals(pCondition) Then existingForm = matchingForms(0)
                Catch ex As Exception
                    ' As a fallback, the argument itself is compared to pCondition with a
                    ' late-bound =, which for strings follows Option Compare Text.
                    If pVariableToChk = pCondition Then existingForm = matchingForms(0)
                End Try
            End If
            ' The located form is reused when there is one; otherwise a fresh instance is created
            ' with pArgs passed to its constructor.
            frmInstance = IIf(existingForm Is Nothing, CCMCreateInstance(pType, pArgs), existingForm)
        Else
            frmInstance = CCMCreateInstance(pType, pArgs)
        End If
        ' ReleaseAllForms runs only after the lookup, so the search above used the list of child
        ' forms as it stood when the method was called.
        ReleaseAllForms()
        ' frmInstance is typed Object, so MdiParent and Show are late-bound calls, which requires
        ' Option Strict Off.
        frmInstance.MdiParent = Me
        If pVariableToChk IsNot Nothing Then
            Try
                ' pCondition is written into the same property, so a reused form and a new form
                ' both end up carrying the requested value; if reflection fails, the ByRef
                ' pVariableToChk receives pCondition instead, which a caller sees only when it
                ' passed a variable.
                frmInstance.GetType().GetProperty(CStr(pVariableToChk)).SetValue(frmInstance, pCondition, Nothing)
            Catch ex As Exception
                pVariableToChk = pCondition
            End Try
        End If
        frmInstance.Show()
        ' The instance is returned so that callers can configure it further; the handlers in this
        ' file discard it.
        If pFrmMenu IsNot Nothing Then pFrmMenu.Enabled = False
        Return frmInstance
    End Function

    Private Sub mnuLDIntroducer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDIntroducer.ItemClick
        Dim pubCTCLsrvrDate = "20200901"
        Dim pubDTCLsrvrdate = "20200901"
        If pubOnlexchgCode = BseCashCde Then
            Exit Sub
        Else
            If newprocchk(pubCTCLsrvrDate, pubDTCLsrvrdate) = False Then Exit Sub
        End If
        ' Same flow as the Courier item, with the Introducer purpose used both as the property
        ' value to match and as the constructor argument.
        CheckFormOpen(GetType(FrmLDCourOrIntroOrAnalystMaster), mnuLDIntroducer, "name", FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Introducer, {FrmLDCourOrIntroOrAnalystMaster.FormPurpose.Introducer})
    End Sub

End Class
