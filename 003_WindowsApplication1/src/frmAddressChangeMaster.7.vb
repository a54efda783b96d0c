' Validates the address, contact, income, GST and family details entered on the address-change
' form for one customer and account by running a stored procedure. The one function reads the
' form's check boxes, text boxes, lookups and date pickers at call time. It packs each value into
' a "name=value" string after three leading entries and passes the list to CallProcedure. A reply
' that begins with OK means the details pass; any other reply is shown to the user and the
' function returns False. Option Compare Text makes the string tests in this file ignore case.
Option Compare Text
Imports System.Collections
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Nodes
Imports TORVEDOR
Imports Renci
Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Returns True only when the procedure's reply begins with "OK". False means either a
    ''' rejection that has already been shown in a message box, or an exception that was caught
    ''' without any message. A reply shorter than two characters also ends as False, because
    ''' Substring throws and the Catch handles it.
    ''' </summary>
    Private Function fn_ValidateAgentMapping(ByVal iCustId As Integer, ByVal iAcountID As Integer) As Boolean
        ' Stays at its default of False unless the OK branch runs, so the error path returns
        ' False.
        Dim bValidateAgentMapping As Boolean
        Try
            Dim arrInputPara As New ArrayList
            Dim sReturnMsg As String
            With arrInputPara
                ' The first three entries are positional: the request type, the logged-in user
                ' name and the name of the procedure to run. Every entry after them is a
                ' "name=value" string.
                .Add(Gc_Request_Type_VAL_T_Save)
                .Add(lgnUserName)
                .Add("sp_validateAgentmapping")
                .Add("p_custid=" & iCustId)
                .Add("p_acctid=" & iAcountID)
                ' Each check box is sent as Y or N. The matching fields that follow are sent
                ' whether or not the box is ticked.
                If chkldAddressFlag.Checked Then
                    .Add("p_ldaddr=Y")
                Else
                    .Add("p_ldaddr=N")
                End If
                ' Text values are trimmed, so a field holding only spaces is sent as an empty
                ' value, for example "p_pmaline1=".
                .Add("p_pmaline1=" & ctxtGenpermline1.Text.ToString.Trim)
                .Add("p_pmaline2=" & ctxtGenpermline2.Text.ToString.Trim)
                .Add("p_pmaline3=" & ctxtGenpermline3.Text.ToString.Trim)
                .Add("p_pmaState=" & leGenpermstate.Text.ToString.Trim)
                .Add("p_pmaCity=" & ctxtGenpermcity.Text.ToString.Trim)
                .Add("p_pmaCountry=" & ctxtGenpermcountry.Text.ToString.Trim)
                .Add("p_pmapin= " & ctxtGenpermpin.Text.ToString.Trim)

                .Add("p_cmaline1=" & ctxtGencorreline1.Text.ToString.Trim)
                .Add("p_cmaline2=" & ctxtGencorreline2.Text.ToString.Trim)
                .Add("p_cmaline3=" & ctxtGencorreline3.Text.ToString.Trim)
                .Add("p_cmaState=" & leGencorrestate.Text.ToString.Trim)
                .Add("p_cmaCity=" & ctxtGencorrecity.Text.ToString.Trim)
                .Add("p_cmaCountry=" & ctxtGencorrecountry.Text.ToString.Trim)
                .Add("p_cmaPin=" & ctxtGencorrepin.Text.ToString.Trim)

                If chkldContactFlag.Checked Then
                    .Add("p_ldcont=Y")
                Else
                    .Add("p_ldcont=N")
                End If
                .Add("p_Isdcode=" & ctxtGenisdstdno.Text.ToString.Trim)
                .Add("p_phone1=" & ctxtGenResno.Text.ToString.Trim)
                .Add("p_cmobile=" & ctxtGenMobileNo.Text.ToString.Trim)
                .Add("p_ooffice=" & ctxtGenOfficeno.Text.ToString.Trim)
                .Add("p_fax1=" & ctxtGenFax.Text.ToString.Trim)

                If chkldEmailFlag.Checked Then
                    .Add("p_LdEmail=Y")
                Else
                    .Add("p_LdEmail=N")
                End If
                .Add("p_cEmail1=" & ctxtGencorreemail.Text.ToString.Trim)
                .Add("p_cEmail2=" & ctxtldccemailaddress.Text.ToString.Trim)
                .Add("p_cEmail3=" & ctxtldbccemailaddress.Text.ToString.Trim)
                .Add("p_refby=" & ctxtGenReferredby.Text.ToString.Trim)

                If chkcdslAddressFlag.Checked Then
                    .Add("p_CDSLAdd=Y")
                Else
                    .Add("p_CDSLAdd=N")
                End If
                .Add("p_cdsaline1=" & ctxtcdslpermanentaddr1.Text.ToString.Trim)
                .Add("p_cdsaline2=" & ctxtcdslpermanentaddr2.Text.ToString.Trim)
                .Add("p_cdsaline3=" & ctxtcdslpermanentaddr3.Text.ToString.Trim)
                .Add("p_cdsaState=" & ctxtcdslpermanentstate.Text.ToString.Trim)
                .Add("p_cdsaCity=" & ctxtcdslpermanentcity.Text.ToString.Trim)
                .Add("p_cdsaCountry=" & lecdslpermanentcountry.Text.ToString.Trim)
                .Add("p_cdsaPin=" & ctxtcdslpermanentpin.Text.ToString.Trim)

                .Add("p_cdsLline1=" & ctxtcdslcorraddress1.Text.ToString.Trim)
                .Add("p_cdsLline2=" & ctxtcdslcorraddress2.Text.ToString.Trim)
                .Add("p_cdsLline3=" & ctxtcdslcorraddress3.Text.ToString.Trim)
                .Add("p_cdsLState=" & ctxtcdslcorrstate.Text.ToString.Trim)
                .Add("p_cdsLCity=" & ctxtcdslcorrcity.Text.ToString.Trim)
                .Add("p_cdsLCountry=" & lecdslcorrcountry.Text.ToString.Trim)
                .Add("p_cdsLPin=" & ctxtcdslcorrpincode.Text.ToString.Trim)

                If chkcdslContactDetails.Checked Then
                    .Add("p_CDSLcont=Y")
                Else
                    .Add("p_CDSLcont=N")
                End If
                ' The ISD code and phone for this section have no control on the form here and are
                ' always sent empty.
                .Add("p_cdscisd=" & "")
                .Add("p_cdsphone1=" & "")
                .Add("p_cdsfax1=" & ctxtcdslperfax.Text.ToString.Trim)
                .Add("p_cdsemail1=" & ctxtcdslEmailforSMS.Text.ToString.Trim)

                .Add("p_cdsLsisd=" & "")
                .Add("p_cdsLphone1=" & ctxtcdslcorrtelephone.Text.ToString.Trim)
                .Add("p_cdsLfax1=" & ctxtcdslcorrfax.Text.ToString.Trim)
                .Add("p_cdsLemail=" & ctxtcdslcorremail.Text.ToString.Trim)

                If chkCDSLForeign.Checked Then
                    .Add("p_cdsforadd=Y")
                Else
                    .Add("p_cdsforadd=N")
                End If

                .Add("p_forAadd1=" & ctxtcdslforeignaddress1.Text.ToString.Trim)
                .Add("p_forAadd2=" & ctxtcdslforeignaddress2.Text.ToString.Trim)
                .Add("p_forAadd3=" & ctxtcdslforeignaddress3.Text.ToString.Trim)
                .Add("p_forAstate=" & ctxtcdslforeignstate.Text.ToString.Trim)
                .Add("p_forAcity=" & ctxtcdslforeigncity.Text.ToString.Trim)
                .Add("p_forAcountry=" & ctxtcdslforeigncountry.Text.ToString.Trim)
                .Add("p_forAzip=" & ctxtcdslforeignzip.Text.ToString.Trim)
                .Add("p_forAphone=" & ctxtcdslforeignphone.Text.ToString.Trim)

                .Add("p_forAfax=" & ctxtcdslforeignfax.Text.ToString.Trim)

                If chkNSDLAddressFlag.Checked Then
                    .Add("p_nsdladd=Y")
                Else
                    .Add("p_nsdladd=N")
                End If
                .Add("p_nsdladd1=" & ctxtnsdladdress1.Text.ToString.Trim)
                .Add("p_nsdladd2=" & ctxtnsdladdress2.Text.ToString.Trim)
                .Add("p_nsdladd3=" & ctxtnsdladdress3.Text.ToString.Trim)
                .Add("p_nsdlcity=" & ctxtnsdlcity.Text.ToString.Trim)
                .Add("p_nsdlpin=" & ctxtnsdlpin.Text.ToString.Trim)
                .Add("p_nsdltelephone=" & ctxtnsdltelephone.Text.ToString.Trim)
                .Add("p_nsdlfax=" & ctxtnsdlfax.Text.ToString.Trim)
                .Add("p_nsdlmobile=" & ctxtnsdlmobile.Text.ToString.Trim)
                .Add("p_nsdlemail=" & ctxtnsdlemail.Text.ToString.Trim)

                If chkNSDLForeignAddFlag.Checked Then
                    .Add("p_nsdlforaddflag=Y")
                Else
                    .Add("p_nsdlforaddflag=N")
                End If
                .Add("p_nsdlforadd1=" & ctxtnsdlforeignaddress1.Text.ToString.Trim)
                .Add("p_nsdlforadd2=" & ctxtnsdlforeignaddress2.Text.ToString.Trim)
                .Add("p_nsdlforadd3=" & ctxtnsdlforeignaddress3.Text.ToString.Trim)
                .Add("p_nsdlforcity=" & ctxtnsdlforeigncity.Text.ToString.Trim)
                .Add("p_nsdlforpin=" & ctxtnsdlforeignpin.Text.ToString.Trim)
                .Add("p_nsdlforphone=" & ctxtnsdlforeignphone.Text.ToString.Trim)
                .Add("p_nsdlforfax=" & ctxtnsdlforeignfax.Text.ToString.Trim)
                ' The email for this foreign section is always sent empty.
                .Add("p_nsdlfmail=")

                If chkldMobileVerifyFlag.Checked Then
                    .Add("p_ldmobver=Y")
                Else
                    .Add("p_ldmobver=N")
                End If

                If chkldEmailVerifyFlag.Checked Then
                    .Add("p_ldmmailver=Y")
                Else
                    .Add("p_ldmmailver=N")
                End If
                .Add("p_ldemailfam=" & leldEmailFamily.Text.ToString.Trim)
                .Add("p_ldmobilefam=" & leldmobilefamily.Text.ToString.Trim)

                If chkldFamilyFlag.Checked Then
                    .Add("p_ldfamilyflag=Y")
                Else
                    .Add("p_ldfamilyflag=N")
                End If

                If chkldOtherDetailsFlag.Checked Then
                    .Add("p_lord=Y")
                Else
                    .Add("p_lord=N")
                End If

                ' If no income is selected, EditValue is Nothing and an empty value is sent. The
                ' same holds for the CAS mode and NSDL and CDSL income lookups.
                .Add("p_ldannualincome=" & Convert.ToString(lefhkraAnnualIncome.EditValue).Trim)
                If chkldeconfirmation.Checked Then
                    .Add("p_confirmation=Y")
                Else
                    .Add("p_confirmation=N")
                End If
                ' Formatted as a two-digit day, abbreviated month name and four-digit year. The
                ' month name comes from the current culture.
                .Add("p_netwotrhdt=" & ddpfhkranetworthdt.DateTime.ToString("dd-MMM-yyyy"))
                ' IIf chooses Y or N in a single expression, which gives the same result as the If
                ' blocks used for the other flags.
                .Add("p_oflag=" & IIf(chkcdslallwsms.Checked, "Y", "N"))

                ' bOFilesFlag is a form-level field that is set outside this function, so the
                ' value it holds at call time is the one sent.
                .Add("p_ofilesflag=" & IIf(bOFilesFlag, "Y", "N"))
                If chkldGSTflag.Checked Then
                    .Add("p_ldGSTflag=Y")
                Else
                    .Add("p_ldGSTflag=N")
                End If
                .Add("p_ldservicebranch=" & leservicebranch.Text.ToString.Trim)
                .Add("p_ldGSTnumber=" & ctxtgstnumber.Text.ToString.Trim)
                If chkcdslGSTflag.Checked Then
                    .Add("p_cdslGSTflag=Y")
                Else
                    .Add("p_cdslGSTflag=N")
                End If
                .Add("p_cdslservicebranch=" & lecdslservicebranch.Text.ToString.Trim)
                .Add("p_cdslGSTnumber=" & ctxtcdslGstNumber.Text.ToString.Trim)

                If chknsdlGSTflag.Checked Then
                    .Add("p_nsdlGSTflag=Y")
                Else
                    .Add("p_nsdlGSTflag=N")
                End If
                .Add("p_nsdlservicebranch=" & lensdlservicebranch.Text.ToString.Trim)
                .Add("p_nsdlGSTnumber=" & ctxtnsdlGstNumber.Text.ToString.Trim)
                .Add("p_nsdlstate=" & lensdlstate.Text.ToString.Trim)
                .Add("p_nsdlforeignstate=" & lensdlforeignstate.Text.ToString.Trim)

                .Add("p_cdslemailfam=" & lecdslEmailFamily.Text.ToString.Trim)
                .Add("p_cdslmobilefam=" & lecdslmobilefamily.Text.ToString.Trim)
                If chkcdslFamilyFlag.Checked Then
                    .Add("p_cdslfamilyflag=Y")
                Else
                    .Add("p_cdslfamilyflag=N")
                End If

                .Add("p_mobileauthpers=" & ctxtmobileauthperson.Text.ToString.Trim)
                .Add("p_emailauthpers=" & ctxtemailauthperson.Text.ToString.Trim)
                ' Val reads the leading number in the text: "91" gives 91, while an empty or
                ' non-numeric field gives 0. This value is therefore always numeric text.
                .Add("p_cdslcorrisdcode=" & Val(ctxtcdslcorrisdcode.Text.Trim))
                .Add("p_cdslmobile2= " & ctxtcdslmobile2.Text.Trim)
                .Add("p_cdslmobile3= " & ctxtcdslmobile3.Text.Trim)

                If chkSmartRegIndicator.Checked Then
                    .Add("p_smartregind=Y")
                Else
                    .Add("p_smartregind=N")
                End If
                ' An empty CAS mode is sent as "X".
                .Add("P_CasMode=" & If(Convert.ToString(leCasMode.EditValue).Trim = "", "X", Convert.ToString(leCasMode.EditValue)))
                ' Sends 0 when nothing is selected or the value is "X". Under Option Compare Text,
                ' "x" also matches. OrElse tests for Nothing first, so ToString is never called on
                ' an empty value. Any other selection is sent as it stands.
                .Add("P_AnnualReport=" & IIf(
                    IsNothing(leAnnualReport.EditValue) OrElse leAnnualReport.EditValue.ToString = "X", 0, leAnnualReport.EditValue))

                .Add("p_StatementFlag=" & IIf(chkStatementFlag.Checked = True, "Y", "N"))
                .Add("p_rtaemailflag=" & IIf(chkRTAEmailFlag.Checked = True, "Y", "N"))
                .Add("p_otherdetailsflag=" & IIf(chkOtherDetails.Checked = True, "Y", "N"))
                .Add("p_incomedate=" & ddincomedate.DateTime.ToString("dd-MMM-yyyy"))

                .Add("p_networth=" & ctxtnetworth.Text.ToString.Trim)
                ' Unlike p_ldannualincome, these income values are not trimmed. A missing
                ' selection becomes empty text through Convert.ToString.
                .Add("p_NSDLAnnualIncome=" & Convert.ToString(leNSDLAnnualIncome.EditValue))
                .Add("p_CDSLAnnualIncome=" & Convert.ToString(leCDSLAnnualIncome.EditValue))
                ' The EditValue object is joined with & directly, so Nothing becomes empty text
                ' instead of raising an error.
                .Add("p_FatherSpouseFlag=" & leFatherSpouseFlag.EditValue)
                .Add("p_FatherSpousePrefix=" & leFatherSpousePrefix.EditValue)
                .Add("p_fathername=" & ctxtGenfathername.Text.Trim.ToString)
                .Add("p_mothername=" & ctxtmothername.Text.Trim.ToString)
                .Add("p_cdslfather=" & ctxtcdslfatherhusbandname.Text.Trim.ToString)
                .Add("p_nsdlfatherhusband=" & ctxtnsdlfatherhusband.Text.Trim.ToString)
            End With

            ' Uses the first entry of gsConnectionList as the connection, and CStr turns the
            ' returned object into the reply text.
            sReturnMsg = CStr(CallProcedure(M_Menu_VAL_Save, arrInputPara, gsConnectionKey, gsConnectionMode, gsConnectionList(0), 1L))
            ' The first two characters carry the status. Under Option Compare Text, "ok" or "Ok"
            ' also count as success.
            If sReturnMsg.Substring(0, 2) <> "OK" Then
                Dim DlgRes As DialogResult
                ' Shows the reply without its two-character status prefix. For example, a reply of
                ' "ERInvalid pin" shows "Invalid pin". The title is M_Meth_VAL_Application
                ' followed by the form caption.
                DlgRes = XtraMessageBox.Show(sReturnMsg.Substring(2), M_Meth_VAL_Application & Me.Text, MessageBoxButtons.OK)
                bValidateAgentMapping = False
            Else
                bValidateAgentMapping = True
            End If
        Catch ex As Exception
            ' The stack trace and the form are passed to RemoveLineNumberRem. No message is shown
            ' on this path, and the result stays False.
            Dim sStackTrace As Object = ex.StackTrace
            RemoveLineNumberRem(sStackTrace, Me)
            GoTo ExitError
        End Try
ExitError:
        ' Single exit point for both the normal path and the Catch path, which jumps here with
        ' GoTo.
        Return bValidateAgentMapping
    End Function
End Class
