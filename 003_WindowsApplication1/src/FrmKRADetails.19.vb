' Resets and gates the KYC/FATCA entry controls of FrmKRADetails for three parallel control sets,
' prefixed fh, sh and th. Each clearForKYCFATCA routine blanks its own set's text boxes and
' lookups, then calls the matching clear…KYCDetailsFrKRA routine, so one call wipes both the main
' fields and the central KYC fields of that set. The Validating handlers look only at whether a
' lookup's Text is empty. From that they enable or disable a dependent control and move focus
' along the entry order. Every routine catches its own exceptions and reports them through
' exceptionProcedure.ShowException, passing the form, instead of letting them propagate. Option
' Compare Text makes string equality tests in this file case-insensitive, which does not change
' the empty-string checks.
Option Compare Text
Imports System.ComponentModel
Imports System.Data.OleDb
Imports ChilkatDotNet4
Imports CCMService.[Interface]
Imports CCMService.Entity
Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Blanks the fh set before fresh data is entered or loaded. Lookups get both Text and
    ''' EditValue set to an empty string, so neither the displayed text nor the selected value keeps
    ''' an earlier entry. Plain text boxes only need Text. The central KYC fields of the same set
    ''' are cleared last, through clearFHKYCDetailsFrKRA.
    ''' </summary>
    Private Sub clearForKYCFATCAFP()
        Try
            ctxtfhkraentity.Text = ""
            ctxtfhkraadharno.Text = ""
            ntxtfhkranetworth.Text = ""
            ctxtfhkraposcode.Text = ""
            ctxtfhkracomstatuscommotherdet.Text = ""
            ctxtfhkracorrrefid.Text = ""
            ctxtfhkraincorpootherinfo.Text = ""
            ctxtfhkraincorpoplace.Text = ""
            ctxtfhkraPFRrefid.Text = ""
            ctxtfhkraregno.Text = ""
            ctxtfhkraoccupationother.Text = ""
            ctxtfhkraIPVPersonname.Text = ""
            ctxtfhkraIPVDesignation.Text = ""
            ctxtfhkraIPVOrgname.Text = ""
            ctxtfhkracorrstateother.Text = ""
            ctxtfhkrapfrstateother.Text = ""
            leKraAddnlUpdateType.Text = ""
            leKraAddnlUpdateType.EditValue = ""
            lefhkraAnnualIncome.Text = ""
            lefhkraAnnualIncome.EditValue = ""
            lefhkracompanystatus.Text = ""
            lefhkracompanystatus.EditValue = ""
            lefhkracorraddresscountry.Text = ""
            lefhkracorraddresscountry.EditValue = ""
            lefhkracorraddressproof.Text = ""
            lefhkracorraddressproof.EditValue = ""
            lefhkracorraddressstate.Text = ""
            lefhkracorraddressstate.EditValue = ""
            lefhkraipvflag.Text = ""
            lefhkraipvflag.EditValue = ""
            lefhkradocsubmproof.Text = ""
            lefhkradocsubmproof.EditValue = ""
            lefhkraMaritalstatus.Text = ""
            lefhkraMaritalstatus.EditValue = ""
            lefhkranationality.Text = ""
            lefhkranationality.EditValue = ""
            lefhkraoccupation.Text = ""
            lefhkraoccupation.EditValue = ""
            lefhkrapancategory.Text = ""
            lefhkrapancategory.EditValue = ""
            lefhkrapanID.Text = ""
            lefhkrapanID.EditValue = ""
            lefhkraPFRAddproof.Text = ""
            lefhkraPFRAddproof.EditValue = ""
            lefhkrapfrcountry.Text = ""
            lefhkrapfrcountry.EditValue = ""
            lefhkraothernationality.Text = ""
            lefhkraothernationality.EditValue = ""
            lefhkrapfrstate.Text = ""
            lefhkrapfrstate.EditValue = ""
            lefhkrapoliticalconn.Text = ""
            lefhkrapoliticalconn.EditValue = ""
            lefhkraresproof.Text = ""
            lefhkraresproof.EditValue = ""
            lefhkraresstatus.Text = ""
            lefhkraresstatus.EditValue = ""
            lefhkrapancopyattached.Text = ""
            lefhkrapancopyattached.EditValue = ""
            lefhkrapanexempted.Text = ""
            lefhkrapanexempted.EditValue = ""
            ctxtkra1PlaceofBirth.Text = ""
            ctxtkra1PlaceofBirth.EditValue = ""
            ctxtfhkraapplno.Text = ""
            ctxtfhkraapplno.EditValue = ""
            ctxtfhkraEID.Text = ""
            lefhkraAppType.EditValue = ""
            lefhkraAppType.Text = ""
            lefhkragender.EditValue = ""
            lefhkragender.Text = ""
            ctxtfhfnameaspan.Text = ""
            ctxtfhmnameaspan.Text = ""
            ctxtfhlnameaspan.Text = ""
            ctxtldnameasperPAN.Text = ""
            ' clearFHKYCDetailsFrKRA has its own Try block, so an error inside it is reported
            ' there and never reaches the Catch of this routine.
            clearFHKYCDetailsFrKRA()
        Catch ex As Exception
            ' An exception part way through leaves every later control and the nested clear
            ' untouched. The form then stays partly filled, and the error is only shown.
            exceptionProcedure.ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as clearForKYCFATCAFP, applied to the sh set. ctxtshkrafathername is blanked
    ''' here and again inside clearSHKYCDetailsFrKRA. The second write changes nothing further.
    ''' </summary>
    Private Sub clearForKYCFATCASP()
        Try
            ctxtshkraadharno.Text = ""
            ntxtshkranetworth.Text = ""
            ctxtshkracorrrefid.Text = ""
            ctxtshkrapfrrefid.Text = ""
            ctxtshkraregno.Text = ""
            ctxtshkraotheroccup.Text = ""
            ctxtshkrafathername.Text = ""
            ctxtshkraisdno.Text = ""
            ctxtshkrastdno.Text = ""
            ctxtshkraresno.Text = ""
            ctxtshkramobile.Text = ""
            ctxtshkraofficeno.Text = ""
            ctxtshkrafax.Text = ""
            ctxtshkraIPVPersonname.Text = ""
            ctxtshkraIPVDesignation.Text = ""
            ctxtshkraIPVOrgname.Text = ""
            ctxtshkracorrstateother.Text = ""
            ctxtshkrapfrstateother.Text = ""
            leshkraannualincome.EditValue = ""
            leshkraannualincome.Text = ""
            leshkracorrcountry.EditValue = ""
            leshkracorrcountry.Text = ""
            leshkracorraddproof.EditValue = ""
            leshkracorraddproof.Text = ""
            leshkracorrstate.EditValue = ""
            leshkracorrstate.Text = ""
            leshkraipvflag.EditValue = ""
            leshkraipvflag.Text = ""
            leshkradocsubproof.EditValue = ""
            leshkradocsubproof.Text = ""
            leshkramaritalstatus.EditValue = ""
            leshkramaritalstatus.Text = ""
            leshkranationality.EditValue = ""
            leshkranationality.Text = ""
            leshkraoccupation.EditValue = ""
            leshkraoccupation.Text = ""
            leshkrapanexmpcatg.EditValue = ""
            leshkrapanexmpcatg.Text = ""
            leshkrapanid.EditValue = ""
            leshkrapanid.Text = ""
            leshkrapfraddproof.EditValue = ""
            leshkrapfraddproof.Text = ""
            leshkrapfrcountry.EditValue = ""
            leshkrapfrcountry.Text = ""
            leshkrapfrstate.EditValue = ""
            leshkrapfrstate.Text = ""
            leshkrapoliticalconn.EditValue = ""
            leshkrapoliticalconn.Text = ""
            leshkraresproof.EditValue = ""
            leshkraresproof.Text = ""
            leshkraresstatus.EditValue = ""
            leshkraresstatus.Text = ""
            leshkrapanattached.EditValue = ""
            leshkrapanattached.Text = ""
            leshkrapanexemp.EditValue = ""
            leshkrapanexemp.Text = ""
            leshkragender.EditValue = ""
            leshkragender.Text = ""
            leshkraothernationality.EditValue = ""
            leshkraothernationality.Text = ""
            ctxtkra2PlaceofBirth.Text = ""
            ctxtShkraEID.Text = ""
            ctxtshfnameaspan.Text = ""
            ctxtshmnameaspan.Text = ""
            ctxtshlnameaspan.Text = ""
            ctxtldshnameasperPAN.Text = ""
            ' Runs only if every assignment above succeeded. Its own failures are reported inside
            ' clearSHKYCDetailsFrKRA.
            clearSHKYCDetailsFrKRA()
        Catch ex As Exception
            exceptionProcedure.ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as clearForKYCFATCAFP, applied to the th set. ctxtthkrafathername is blanked
    ''' here and again in clearTHKYCDetailsFrKRA.
    ''' </summary>
    Private Sub clearForKYCFATCATH()
        Try
            ctxtthkraadharno.Text = ""
            ctxtthkracorrrefid.Text = ""
            ctxtthkrapfrrefid.Text = ""
            ctxtthkraregno.Text = ""
            ctxtthkraotheroccupation.Text = ""
            ctxtthkrafathername.Text = ""
            ctxtthkraisdno.Text = ""
            ctxtthkrastdno.Text = ""
            ctxtthkraresidence.Text = ""
            ctxtthkramobile.Text = ""
            ctxtthkraofficeno.Text = ""
            ctxtthkrafaxno.Text = ""
            ctxtthkraIPVPersonname.Text = ""
            ctxtthkraIPVDesignation.Text = ""
            ctxtthkraIPVOrgname.Text = ""
            ctxtthkracorrstateother.Text = ""
            ctxtthkrapfrstateother.Text = ""
            lethkraannualincome.EditValue = ""
            lethkraannualincome.Text = ""
            lethkracorrcountry.EditValue = ""
            lethkracorrcountry.Text = ""
            lethkracorraddproof.EditValue = ""
            lethkracorraddproof.Text = ""
            lethkracorrstate.EditValue = ""
            lethkracorrstate.Text = ""
            lethkraipvflag.EditValue = ""
            lethkraipvflag.Text = ""
            lethkradocsubproof.EditValue = ""
            lethkradocsubproof.Text = ""
            lethkramaritalstatus.EditValue = ""
            lethkramaritalstatus.Text = ""
            lethkranationality.EditValue = ""
            lethkranationality.Text = ""
            lethkraoccupation.EditValue = ""
            lethkraoccupation.Text = ""
            lethkrapanexmpcateg.EditValue = ""
            lethkrapanexmpcateg.Text = ""
            lethkrapanid.EditValue = ""
            lethkrapanid.Text = ""
            lethkrapfraddproof.EditValue = ""
            lethkrapfraddproof.Text = ""
            lethkrapfrcountry.EditValue = ""
            lethkrapfrcountry.Text = ""
            lethkrapfrstate.EditValue = ""
            lethkrapfrstate.Text = ""
            lethkrapoliticalconn.EditValue = ""
            lethkrapoliticalconn.Text = ""
            lethkraresproof.EditValue = ""
            lethkraresproof.Text = ""
            lethkraresstatus.EditValue = ""
            lethkraresstatus.Text = ""
            lethkrapancopyattached.EditValue = ""
            lethkrapancopyattached.Text = ""
            lethkrapanexempted.EditValue = ""
            lethkrapanexempted.Text = ""
            lethkragender.EditValue = ""
            lethkragender.Text = ""
            ' For this lookup only EditValue is reset here. Its Text is not written, unlike the
            ' matching lookups of the fh and sh sets.
            lethkraothernationality.EditValue = ""
            ctxtkra3PlaceofBirth.Text = ""
            ctxtthkraEID.Text = ""
            ctxtthfnameaspan.Text = ""
            ctxtthmnameaspan.Text = ""
            ctxtthlnameaspan.Text = ""
            ctxtldthnameasperPAN.Text = ""
            ' Reached only when every assignment above succeeded. Errors inside it are handled by
            ' its own Catch.
            clearTHKYCDetailsFrKRA()
        Catch ex As Exception
            exceptionProcedure.ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Blanks the central KYC and FATCA detail controls of the fh set. It resets all lookup
    ''' EditValues first, then all their Texts, then the plain text boxes and the declaration date
    ''' editor. In this file it is called only from the end of clearForKYCFATCAFP, but it can also
    ''' be called on its own to wipe just these fields.
    ''' </summary>
    Private Sub clearFHKYCDetailsFrKRA()
        Try
            lekraAcHolderTypeFlag.EditValue = ""
            leAcHolderType.EditValue = ""
            leAcTypeCentralKyc.EditValue = ""
            leCountryofIncorporation.EditValue = ""
            leCountryofResidence.EditValue = ""
            leCorrAddressType.EditValue = ""
            lePermanentAddressType.EditValue = ""
            leIdentificationType.EditValue = ""
            leTINIssuingCountry.EditValue = ""
            leRiskCategory.EditValue = ""
            leFatherSpouseFlag.EditValue = ""
            leFatherSpousePrefix.EditValue = ""
            lefhckycidproof.EditValue = ""
            lekraAcHolderTypeFlag.Text = ""
            leAcHolderType.Text = ""
            leAcTypeCentralKyc.Text = ""
            leCountryofIncorporation.Text = ""
            leCountryofResidence.Text = ""
            leCorrAddressType.Text = ""
            lePermanentAddressType.Text = ""
            leIdentificationType.Text = ""
            leTINIssuingCountry.Text = ""
            leRiskCategory.Text = ""
            leFatherSpouseFlag.Text = ""
            leFatherSpousePrefix.Text = ""
            lefhckycidproof.Text = ""
            ctxtckycno1.Text = ""
            ctxtTaxIdNumber.Text = ""
            ctxtIPVBranch.Text = ""
            ctxtIPVEMPCode.Text = ""
            ' The declaration date editor is cleared through Text only, the same way as the text
            ' boxes around it.
            ddpkycDeclarationDate.Text = ""
            ctxtDeclarationplace.Text = ""
            ' The fh set clears ctxtGenmothermaidenname and ctxtGenfathername. The sh and th
            ' routines instead clear their Genmothername boxes and their kra father name boxes.
            ctxtGenmothermaidenname.Text = ""
            ctxtGenfathername.Text = ""
        Catch ex As Exception
            exceptionProcedure.ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' sh counterpart of clearFHKYCDetailsFrKRA, with the same order: EditValues, then Texts, then
    ''' text boxes and the date editor. Here ctxtckycno2 holds the number.
    ''' </summary>
    Private Sub clearSHKYCDetailsFrKRA()
        Try

            leshkraAcHolderTypeFlag.EditValue = ""
            leshAcHolderType.EditValue = ""
            leshAcTypeCentralKyc.EditValue = ""
            leshCountryofIncorporation.EditValue = ""
            leshCountryofResidence.EditValue = ""
            leshCorrAddressType.EditValue = ""
            leshPermanentAddressType.EditValue = ""
            leshIdentificationType.EditValue = ""
            leshTINIssuingCountry.EditValue = ""
            leshRiskCategory.EditValue = ""
            leshFatherSpouseFlag.EditValue = ""
            leshFatherSpousePrefix.EditValue = ""
            leshckycidproof.EditValue = ""
            leshkraAcHolderTypeFlag.Text = ""
            leshAcHolderType.Text = ""
            leshAcTypeCentralKyc.Text = ""
            leshCountryofIncorporation.Text = ""
            leshCountryofResidence.Text = ""
            leshCorrAddressType.Text = ""
            leshPermanentAddressType.Text = ""
            leshIdentificationType.Text = ""
            leshTINIssuingCountry.Text = ""
            leshRiskCategory.Text = ""
            leshFatherSpouseFlag.Text = ""
            leshFatherSpousePrefix.Text = ""
            leshckycidproof.Text = ""
            ctxtckycno2.Text = ""
            ctxtshTaxIdNumber.Text = ""
            ctxtshIPVBranch.Text = ""
            ctxtshIPVEMPCode.Text = ""
            ddpshkycDeclarationDate.Text = ""
            ctxtshDeclarationplace.Text = ""
            ctxtshGenmothername.Text = ""
            ' This box is also cleared earlier by clearForKYCFATCASP when the call comes from
            ' there.
            ctxtshkrafathername.Text = ""
        Catch ex As Exception
            exceptionProcedure.ShowException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' th counterpart of clearFHKYCDetailsFrKRA, with the same order of steps and ctxtckycno3 as
    ''' its number box.
    ''' </summary>
    Private Sub clearTHKYCDetailsFrKRA()
        Try

            lethkraAcHolderTypeFlag.EditValue = ""
            lethAcHolderType.EditValue = ""
            lethAcTypeCentralKyc.EditValue = ""
            lethCountryofIncorporation.EditValue = ""
            lethCountryofResidence.EditValue = ""
            lethCorrAddressType.EditValue = ""
            lethPermanentAddressType.EditValue = ""
            lethIdentificationType.EditValue = ""
            lethTINIssuingCountry.EditValue = ""
            lethRiskCategory.EditValue = ""
            lethFatherSpouseFlag.EditValue = ""
            lethFatherSpousePrefix.EditValue = ""
            lethckycidproof.EditValue = ""
            lethkraAcHolderTypeFlag.Text = ""
            lethAcHolderType.Text = ""
            lethAcTypeCentralKyc.Text = ""
            lethCountryofIncorporation.Text = ""
            lethCountryofResidence.Text = ""
            lethCorrAddressType.Text = ""
            lethPermanentAddressType.Text = ""
            lethIdentificationType.Text = ""
            lethTINIssuingCountry.Text = ""
            lethRiskCategory.Text = ""
            lethFatherSpouseFlag.Text = ""
            lethFatherSpousePrefix.Text = ""
            lethckycidproof.Text = ""
            ctxtckycno3.Text = ""
            ctxtthTaxIdNumber.Text = ""
            ctxtthIPVBranch.Text = ""
            ctxtthIPVEMPCode.Text = ""
            ddpthkycDeclarationDate.Text = ""
            ctxtthDeclarationplace.Text = ""
            ctxtthGenmothername.Text = ""
            ' Also cleared by clearForKYCFATCATH just before this routine is called from it.
            ctxtthkrafathername.Text = ""

        Catch ex As Exception
            exceptionProcedure.ShowException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Runs when lefhkranationality is about to lose focus. A blank nationality opens
    ''' lefhkraothernationality for input and sends focus there. Any chosen value locks that lookup
    ''' and jumps ahead to ctxtfhkraadharno. e.Cancel is never set, so the nationality lookup never
    ''' holds focus on failed validation.
    ''' </summary>
    Private Sub lefhkranationality_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhkranationality.Validating
        Try
            ' Example: leaving the lookup with no selection gives an empty Text. The
            ' other-nationality lookup then becomes editable and takes focus.
            If lefhkranationality.Text = "" Then
                lefhkraothernationality.Enabled = True
                lefhkraothernationality.Focus()
            Else
                ' Disabling does not clear a value already held in lefhkraothernationality. Only
                ' clearForKYCFATCAFP empties it.
                lefhkraothernationality.Enabled = False
                ctxtfhkraadharno.Focus()
            End If
        Catch ex As Exception
            exceptionProcedure.ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' This lookup controls lefhkraresproof. A blank status keeps that lookup disabled and sends
    ''' the cursor on to lefhkraoccupation. Any value enables it and puts the cursor there.
    ''' </summary>
    Private Sub lefhkraresstatus_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhkraresstatus.Validating
        Try
            If lefhkraresstatus.Text = "" Then
                ' Disabling leaves any proof already chosen in lefhkraresproof in place. Only
                ' clearForKYCFATCAFP blanks it.
                lefhkraresproof.Enabled = False
                lefhkraoccupation.Focus()
            Else
                lefhkraresproof.Enabled = True
                lefhkraresproof.Focus()
            End If
        Catch ex As Exception
            exceptionProcedure.ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only toggles lefhkrapancategory and leaves focus to the normal tab order. An empty attached
    ''' flag disables the category lookup, and any value enables it. The category's current content
    ''' is kept in both cases.
    ''' </summary>
    Private Sub lefhkrapancopyattached_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhkrapancopyattached.Validating
        Try
            If lefhkrapancopyattached.Text = "" Then
                lefhkrapancategory.Enabled = False
            Else
                lefhkrapancategory.Enabled = True
            End If
        Catch ex As Exception
            exceptionProcedure.ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A blank correspondence state enables ctxtshkracorrstateother and moves focus there so a
    ''' state can be typed. A chosen state disables that box. Unlike leshkrapfrstate_Validating, the
    ''' filled branch moves no focus.
    ''' </summary>
    Private Sub leshkracorrstate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leshkracorrstate.Validating
        Try
            If leshkracorrstate.Text = "" Then
                ctxtshkracorrstateother.Enabled = True
                ctxtshkracorrstateother.Focus()
            Else
                ' Text already typed into ctxtshkracorrstateother stays there after it is
                ' disabled.
                ctxtshkracorrstateother.Enabled = False
            End If
        Catch ex As Exception
            exceptionProcedure.ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same rule as leshkracorrstate_Validating for the pfr address fields. In addition, a chosen
    ''' state sends focus to leshkrapfrcountry, which steps past the now disabled other-state box.
    ''' </summary>
    Private Sub leshkrapfrstate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leshkrapfrstate.Validating
        Try
            If leshkrapfrstate.Text = "" Then
                ctxtshkrapfrstateother.Enabled = True
                ctxtshkrapfrstateother.Focus()
            Else
                ' Disabling keeps whatever was typed into ctxtshkrapfrstateother. Only
                ' clearForKYCFATCASP empties it.
                ctxtshkrapfrstateother.Enabled = False
                leshkrapfrcountry.Focus()
            End If
        Catch ex As Exception
            exceptionProcedure.ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' sh counterpart of lefhkranationality_Validating. A blank nationality opens and focuses
    ''' leshkraothernationality. A filled one locks it and moves to ctxtshkraadharno. e.Cancel is
    ''' never set.
    ''' </summary>
    Private Sub leshkranationality_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leshkranationality.Validating
        Try
            If leshkranationality.Text = "" Then
                leshkraothernationality.Enabled = True
                leshkraothernationality.Focus()
            Else
                leshkraothernationality.Enabled = False
                ' Focus skips the disabled other-nationality lookup and lands on the next field to
                ' fill in.
                ctxtshkraadharno.Focus()
            End If
        Catch ex As Exception
            exceptionProcedure.ShowException(ex, Me)
        End Try
    End Sub
End Class
