' Fills two parallel groups of form controls from detail records fetched through
' clsService.getkradetails and tbls_load_tbllist, and loads a further result set into
' dt_ds_info_detail. lf_setdata makes two requests that differ only in the code 21 or 22 and pass
' the same pAFlex value. It writes the first row of each result into the ckpoa-named and the
' ckgur-named controls. Both requests reuse the shared dt_ds_detail field, so once lf_setdata
' finishes that field holds the second result. lp_common_infoservice_detail runs a third request,
' with code 23, keyed by lpoa_serial_number rather than pAFlex. Errors in either method are caught
' and shown to the user, not rethrown.
Imports System.Text.Json
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors


Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Only row 0 of each result is read and extra rows are ignored. A Nothing result leaves the
    ''' matching controls untouched, while an empty table calls db_fillna or db_fillna_gur instead.
    ''' One Try covers both requests, so an exception while filling the ckpoa controls skips the
    ''' ckgur request entirely.
    ''' </summary>
    Private Sub lf_setdata(ByVal pAFlex As String)
        Dim strTemp As String = ""
        Dim lint_ln_row As Integer = 0
        Dim lstrSQL As String = ""
        Try
            ' Code 21 selects the record for the ckpoa controls. Apart from this code, the call is
            ' identical to the one made for the ckgur controls below.
            lstrSQL = clsService.getkradetails(gns_cnst_kraftyp_Rug_ckpoa_inv_det, 21, "", pAFlex, "", "", "", "", "", "", gns_gss_kra_infoservice)
            ' The SQL text from getkradetails is run through tbls_load_tbllist with the shared KRA
            ' detail settings and the first entry of gns_gsi_kra_maxtime. strTemp is passed along
            ' but is not read afterwards in this method.
            dt_ds_detail = tbls_load_tbllist(lstrSQL, gns_gss_kra_detail, gns_gss_kra_tranid, gns_gsi_kra_maxtime(0), strTemp, gns_gss_kra_infoservice)
            If dt_ds_detail IsNot Nothing Then
                If dt_ds_detail.Rows.Count > 0 Then
                    ' Each lookup editor gets a code in EditValue and a description column in
                    ' Text. ToString.Trim turns a DBNull column into an empty string rather than
                    ' failing.
                    Me.leckpoakraAcHolderTypeFlag.EditValue = dt_ds_detail.Rows(0)("accHolderTypeFlag").ToString.Trim
                    Me.leckpoakraAcHolderTypeFlag.Text = dt_ds_detail.Rows(0)("accHolderTypeDesc").ToString.Trim

                    Me.leckpoaAcHolderType.EditValue = dt_ds_detail.Rows(0)("accountHolderType").ToString.Trim
                    Me.leckpoaAcHolderType.Text = dt_ds_detail.Rows(0)("accountHolderTypeDesc").ToString.Trim

                    Me.leckpoaAcTypeCentralKyc.EditValue = dt_ds_detail.Rows(0)("kycType").ToString.Trim
                    Me.leckpoaAcTypeCentralKyc.Text = dt_ds_detail.Rows(0)("kycTypeDesc").ToString.Trim

                    Me.leckpoaFatherSpouseFlag.EditValue = dt_ds_detail.Rows(0)("fatherSpouseFlag").ToString.Trim
                    Me.leckpoaFatherSpouseFlag.Text = dt_ds_detail.Rows(0)("fatherSpouseFlagDesc").ToString.Trim

                    ' fatherSpousePrefix has no description column here, so the same trimmed value
                    ' goes into both EditValue and Text. The prefix and kycidproof editors below
                    ' follow the same pattern.
                    Me.leckpoaFatherSpousePrefix.EditValue = dt_ds_detail.Rows(0)("fatherSpousePrefix").ToString.Trim
                    Me.leckpoaFatherSpousePrefix.Text = dt_ds_detail.Rows(0)("fatherSpousePrefix").ToString.Trim

                    Me.leckpoaCountryofIncorporation.EditValue = dt_ds_detail.Rows(0)("CountryOfIncOrEstOrTrustFormationResp").ToString.Trim
                    Me.leckpoaCountryofIncorporation.Text = dt_ds_detail.Rows(0)("CountryOfIncOrEstOrTrustFormationRespDesc").ToString.Trim

                    Me.leckpoaCountryofResidence.EditValue = dt_ds_detail.Rows(0)("CountryOfResidence").ToString.Trim
                    Me.leckpoaCountryofResidence.Text = dt_ds_detail.Rows(0)("CountryOfResidenceDesc").ToString.Trim

                    Me.leckpoaIdentificationType.EditValue = dt_ds_detail.Rows(0)("identificationType").ToString.Trim
                    Me.leckpoaIdentificationType.Text = dt_ds_detail.Rows(0)("identificationTypeDesc").ToString.Trim

                    ' The Pan column fills the tax id text box.
                    Me.ctxtckpoaTaxIdNumber.Text = dt_ds_detail.Rows(0)("Pan").ToString.Trim
                    Me.leckpoaTINIssuingCountry.EditValue = dt_ds_detail.Rows(0)("tinIssuingCountryResp").ToString.Trim
                    Me.leckpoaTINIssuingCountry.Text = dt_ds_detail.Rows(0)("tinIssuingCountryRespDesc").ToString.Trim

                    Me.leckpoaPermanentAddressType.EditValue = dt_ds_detail.Rows(0)("permanentAddressType").ToString.Trim
                    Me.leckpoaPermanentAddressType.Text = dt_ds_detail.Rows(0)("permanentAddressTypeDesc").ToString.Trim

                    Me.leckpoaCorrAddressType.EditValue = dt_ds_detail.Rows(0)("correspondenceAddressType").ToString.Trim
                    Me.leckpoaCorrAddressType.Text = dt_ds_detail.Rows(0)("correspondenceAddressTypeDesc").ToString.Trim

                    Me.leckpoaRiskCategory.EditValue = dt_ds_detail.Rows(0)("riskCategory").ToString.Trim
                    Me.leckpoaRiskCategory.Text = dt_ds_detail.Rows(0)("riskCategoryDesc").ToString.Trim

                    Me.ctxtckpoaIPVBranch.Text = dt_ds_detail.Rows(0)("ipvBranch").ToString.Trim
                    Me.ctxtckpoaIPVEMPCode.Text = dt_ds_detail.Rows(0)("ipvEmployeecode").ToString.Trim
                    ' The date is checked for DBNull first because assigning DBNull to DateTime
                    ' would throw. That would jump to the Catch and abandon the rest of both
                    ' blocks, whereas a null date just blanks the editor's text.
                    If IsDBNull(dt_ds_detail.Rows(0)("declartionDate")) Then
                        ddpckpoakycDeclarationDate.Text = ""
                    Else
                        ' The column value is an Object and is converted to Date on assignment.
                        ddpckpoakycDeclarationDate.DateTime = dt_ds_detail.Rows(0)("declartionDate")
                    End If
                    Me.ctxtckpoaDeclarationplace.Text = dt_ds_detail.Rows(0)("declarationPlace").ToString.Trim
                    Me.ctxtckpoaGenmothername.Text = dt_ds_detail.Rows(0)("gen_mother_name").ToString.Trim
                    Me.ctxtckpoakrafathername.Text = dt_ds_detail.Rows(0)("kra_father_name").ToString.Trim

                    Me.leckpoaprefix.EditValue = dt_ds_detail.Rows(0)("prefix").ToString.Trim
                    Me.leckpoaprefix.Text = dt_ds_detail.Rows(0)("prefix").ToString.Trim

                    Me.lepoackycidproof.EditValue = dt_ds_detail.Rows(0)("kycidproof").ToString.Trim
                    Me.lepoackycidproof.Text = dt_ds_detail.Rows(0)("kycidproof").ToString.Trim
                Else
                    ' A result with no rows calls db_fillna, while a Nothing result skips both
                    ' branches and leaves the ckpoa controls as they were.
                    db_fillna()
                End If
            End If
            ' Code 22 fetches the second record and overwrites dt_ds_detail. The mapping below
            ' mirrors the ckpoa block column for column.
            lstrSQL = clsService.getkradetails(gns_cnst_kraftyp_Rug_ckpoa_inv_det, 22, "", pAFlex, "", "", "", "", "", "", gns_gss_kra_infoservice)
            dt_ds_detail = tbls_load_tbllist(lstrSQL, gns_gss_kra_detail, gns_gss_kra_tranid, gns_gsi_kra_maxtime(0), strTemp, gns_gss_kra_infoservice)
            If dt_ds_detail IsNot Nothing Then
                If dt_ds_detail.Rows.Count > 0 Then
                    Me.leckgurkraAcHolderTypeFlag.EditValue = dt_ds_detail.Rows(0)("accHolderTypeFlag").ToString.Trim
                    Me.leckgurkraAcHolderTypeFlag.Text = dt_ds_detail.Rows(0)("accHolderTypeDesc").ToString.Trim

                    Me.leckgurAcHolderType.EditValue = dt_ds_detail.Rows(0)("accountHolderType").ToString.Trim
                    Me.leckgurAcHolderType.Text = dt_ds_detail.Rows(0)("accountHolderTypeDesc").ToString.Trim

                    Me.leckgurAcTypeCentralKyc.EditValue = dt_ds_detail.Rows(0)("kycType").ToString.Trim
                    Me.leckgurAcTypeCentralKyc.Text = dt_ds_detail.Rows(0)("kycTypeDesc").ToString.Trim

                    Me.leckgurFatherSpouseFlag.EditValue = dt_ds_detail.Rows(0)("fatherSpouseFlag").ToString.Trim
                    Me.leckgurFatherSpouseFlag.Text = dt_ds_detail.Rows(0)("fatherSpouseFlagDesc").ToString.Trim

                    Me.leckgurFatherSpousePrefix.EditValue = dt_ds_detail.Rows(0)("fatherSpousePrefix").ToString.Trim
                    Me.leckgurFatherSpousePrefix.Text = dt_ds_detail.Rows(0)("fatherSpousePrefix").ToString.Trim

                    Me.leckgurCountryofIncorporation.EditValue = dt_ds_detail.Rows(0)("CountryOfIncOrEstOrTrustFormationResp").ToString.Trim
                    Me.leckgurCountryofIncorporation.Text = dt_ds_detail.Rows(0)("CountryOfIncOrEstOrTrustFormationRespDesc").ToString.Trim

                    Me.leckgurCountryofResidence.EditValue = dt_ds_detail.Rows(0)("CountryOfResidence").ToString.Trim
                    Me.leckgurCountryofResidence.Text = dt_ds_detail.Rows(0)("CountryOfResidenceDesc").ToString.Trim

                    Me.leckgurIdentificationType.EditValue = dt_ds_detail.Rows(0)("identificationType").ToString.Trim
                    Me.leckgurIdentificationType.Text = dt_ds_detail.Rows(0)("identificationTypeDesc").ToString.Trim

                    Me.ctxtckgurTaxIdNumber.Text = dt_ds_detail.Rows(0)("Pan").ToString.Trim
                    Me.leckgurTINIssuingCountry.EditValue = dt_ds_detail.Rows(0)("tinIssuingCountryResp").ToString.Trim
                    Me.leckgurTINIssuingCountry.Text = dt_ds_detail.Rows(0)("tinIssuingCountryRespDesc").ToString.Trim

                    Me.leckgurPermanentAddressType.EditValue = dt_ds_detail.Rows(0)("permanentAddressType").ToString.Trim
                    Me.leckgurPermanentAddressType.Text = dt_ds_detail.Rows(0)("permanentAddressTypeDesc").ToString.Trim

                    Me.leckgurCorrAddressType.EditValue = dt_ds_detail.Rows(0)("correspondenceAddressType").ToString.Trim
                    Me.leckgurCorrAddressType.Text = dt_ds_detail.Rows(0)("correspondenceAddressTypeDesc").ToString.Trim

                    Me.leckgurRiskCategory.EditValue = dt_ds_detail.Rows(0)("riskCategory").ToString.Trim
                    Me.leckgurRiskCategory.Text = dt_ds_detail.Rows(0)("riskCategoryDesc").ToString.Trim

                    Me.ctxtckgurIPVBranch.Text = dt_ds_detail.Rows(0)("ipvBranch").ToString.Trim
                    Me.ctxtckgurIPVEMPCode.Text = dt_ds_detail.Rows(0)("ipvEmployeecode").ToString.Trim
                    If IsDBNull(dt_ds_detail.Rows(0)("declartionDate")) Then
                        ddpckgurkycDeclarationDate.Text = ""
                    Else
                        ddpckgurkycDeclarationDate.DateTime = dt_ds_detail.Rows(0)("declartionDate")
                    End If
                    Me.ctxtckgurDeclarationplace.Text = dt_ds_detail.Rows(0)("declarationPlace").ToString.Trim
                    Me.ctxtckgurGenmothername.Text = dt_ds_detail.Rows(0)("gen_mother_name").ToString.Trim
                    Me.ctxtckgurkrafathername.Text = dt_ds_detail.Rows(0)("kra_father_name").ToString.Trim

                    Me.leckgurprefix.EditValue = dt_ds_detail.Rows(0)("prefix").ToString.Trim
                    Me.leckgurprefix.Text = dt_ds_detail.Rows(0)("prefix").ToString.Trim

                    Me.legurckycidproof.EditValue = dt_ds_detail.Rows(0)("kycidproof").ToString.Trim
                    Me.legurckycidproof.Text = dt_ds_detail.Rows(0)("kycidproof").ToString.Trim
                Else
                    ' The empty case for this group calls db_fillna_gur, the counterpart of
                    ' db_fillna above.
                    db_fillna_gur()
                End If
            End If
        Catch ex As Exception
            Dim stkline As Integer = 0
            ' The line number is recovered from the stack trace text. If that text never contains
            ' "line", stkline stays 0. Each regex call has a one-second timeout.
            If Regex.IsMatch(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    stkline = CInt(Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 5)))
                End If
            End If
            ' The exception message, the method name and the line number are combined into the
            ' shared str_ex_msg before being shown.
            str_ex_msg = "Method :" + ex.Message + "Method :" + System.Reflection.MethodInfo.GetCurrentMethod().Name + " line " + CStr(stkline)
            ' The dialog result is stored but not used.
            Dim dr As DialogResult = XtraMessageBox.Show(str_ex_msg)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the info detail set with code 23 into dt_ds_info_detail without touching any
    ''' controls. It passes the stroutput value from gfn_getvalue and a literal 1 along with the
    ''' serial number.
    ''' </summary>
    Private Sub lp_common_infoservice_detail()
        Try
            Dim strTemp As String = "", strSQL As String = "", stroutput As String = gfn_getvalue("", "")
            ' If lpoa_serial_number cannot be converted by CInt, the call throws before the
            ' assignment, so dt_ds_info_detail keeps its previous value.
            strSQL = clsService.getkradetails(gns_cnst_kraftyp_Rug_ckpoa_inv_det, 23, "", "", CInt(lpoa_serial_number), "", 1, stroutput, "", "", gns_gss_kra_infoservice)
            dt_ds_info_detail = tbls_load_tbllist(strSQL, gns_gss_kra_infodetail, gns_gss_kra_tranid, gns_gsi_kra_maxtime(0), strTemp, gns_gss_kra_infoservice)
        Catch ex As Exception
            ' Errors here go through showerror rather than the stack-trace parsing used in
            ' lf_setdata.
            showerror(ex, Me)
        End Try
    End Sub
End Class
