' Builds four pipe-delimited record files from the values on this form and from two database
' queries, then passes each file to zipfile. SaveXmlFiles first looks up the client's application
' number and name. It stops early if the application still carries the placeholder form name while
' kraform is "Y". Otherwise it reads application-level values, derives one shared file-name
' suffix, opens all four writers, and fills them in a fixed order: first holder, second and third
' holders, one line per tab page, director grid rows, then power-of-attorney and guardian records.
' Option Compare Text makes every "=" string test here ignore case, so "NA", "na" and "Na" are all
' blanked alike.
Option Compare Text

Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Requires the form's controls to be populated and the folder in ScrXmlPath to exist. Any
    ''' exception, from the queries, from a missing control or from file I/O, goes to the single
    ''' Catch, which reports it and releases whichever writers were opened.
    ''' </summary>
    Private Sub SaveXmlFiles()
        ' The writers are declared outside the Try and start as Nothing so the Catch can reach
        ' them and dispose only those actually created.
        Dim objwriter As System.IO.StreamWriter = Nothing
        Dim objwriter1 As System.IO.StreamWriter = Nothing
        Dim objwriter2 As System.IO.StreamWriter = Nothing
        Dim objwriter3 As System.IO.StreamWriter = Nothing
        Try
            Dim appno As Integer
            Dim scode As String = ""
            Dim errormsg As String = ""
            ' Mode 6 asks getkradetails for the query text keyed by the client code on the form.
            ' exeqry_oraoledb then runs that text against the first configured data source and
            ' returns the rows.
            scode = (kradetails.getkradetails(CompanyCode, 6, "", "", "", "", "", "", cTxtClientCode.Text, "", LoginUserId))
            ' dt_cont is a form-level field, so this result replaces whatever an earlier call left
            ' there.
            dt_cont = objval.exeqry_oraoledb(scode, DbUserId, DbPassword, DbSources(0), errormsg, LoginUserId)

            ' Only row 0 is read. If the query returns no rows, Rows(0) throws before any file is
            ' touched, and a non-numeric application number makes CInt throw. Both cases end in
            ' the Catch.
            appno = CInt(dt_cont.Rows(0)("awc_appl_no").ToString)
            appname = dt_cont.Rows(0)("CL_NAME").ToString()
            ' Because of Option Compare Text this matches the name in any letter case. When it
            ' matches, the user is told to update the application and the method returns before
            ' any writer is opened, so no files are created or overwritten.
            If appname = "NEW FORM ENG" And kraform = "Y" Then
                Dim res As DialogResult = XtraMessageBox.Show("KRA FORM IS NOT UPDATED IN APPLN,PLEASE UPDATE BEFORE SAVING", Text)
                Exit Sub
            End If
            Dim scode1 As String = ""
            Dim errormsg1 As String = ""
            ' Mode 7 uses the application number just read, passed as text, to fetch
            ' application-level columns. Their values are placed mid-way through the first
            ' holder's record.
            scode1 = (kradetails.getkradetails(CompanyCode, 7, "", CStr(appno), "", "", "", "", "", "", LoginUserId))
            Dim dt4 As New DataTable
            ' dt4 must have at least one row. Its Rows(0) is first read while building the first
            ' holder line, after the four files have already been created, so an empty result
            ' leaves those files truncated and empty.
            dt4 = objval.exeqry_oraoledb(scode1, DbUserId, DbPassword, DbSources(0), errormsg1, LoginUserId)

            ' The time part is always the literal "110000", not the current time, and it follows
            ' the date with no separator. Two saves on the same day with the same SBSUploadDate
            ' result therefore produce the same four names, and the second save overwrites the
            ' first.
            Dim k As String = ""
            ' The SBSUploadDate result leads the suffix, so files for different upload dates get
            ' different names even when they are written on the same day.
            Dim j As String = SBSUploadDate()
            ' The date pattern uses "ddMMyyyy", so the date part, and the file names built from
            ' it, contain no date separator.
            k = Format(Now, "ddMMyyyy") + "110000"
            ' Resulting shape: j, then eight date digits, then "110000". The date and time part is
            ' always fourteen characters after whatever SBSUploadDate returned.
            k = j + k

            ' Commits any value still being edited in the director grid, so the row loop further
            ' down reads the committed cell values and not the text still held by the open cell
            ' editor.
            grVwkradirector.CloseEditor()
            ' All four names share the suffix k and differ only by prefix. They are kept in form
            ' fields, so they stay available after the method returns. No extension is added.
            sbsxmlfhkradec = "fhkra" + k
            sbsxmlchequedec = "cheque1" + k
            sbsxmuploadkradec = "uploadkra" + k
            sbsxmluploadchequedec = "uploadcheque1" + k
            ' Passing False makes each writer create or truncate its file. The contents end up as
            ' follows: fhkra gets the second and third holders and the tab pages, cheque1 the
            ' first holder, uploadkra the director rows, and uploadcheque1 the power-of-attorney
            ' and guardian records.
            objwriter = New System.IO.StreamWriter(ScrXmlPath + "\" + sbsxmlfhkradec, False, System.Text.Encoding.Default)
            objwriter1 = New System.IO.StreamWriter(ScrXmlPath + "\" + sbsxmlchequedec, False, System.Text.Encoding.Default)
            objwriter2 = New System.IO.StreamWriter(ScrXmlPath + "\" + sbsxmuploadkradec, False, System.Text.Encoding.Default)
            objwriter3 = New System.IO.StreamWriter(ScrXmlPath + "\" + sbsxmluploadchequedec, False, System.Text.Encoding.Default)

            ' str is reused for every record line except the first holder's, which is built in
            ' str1. Each field is followed by "|", so every line ends with a trailing pipe.
            Dim str As String = ""
            Dim str1 As String = ""
            str1 = ""
            str1 = str1 + ""
            ' The first holder's line starts directly with the first field, without the
            ' "<record>|" marker that begins the other holder, POA and guardian lines.
            str1 = str1 + ctxtfhkraposcode.Text + "|"
            str1 = str1 + ctxtfhkraentity.Text + "|"
            str1 = str1 + ctxtfhkraapplno.Text + "|"
            ' A DateEdit showing the placeholder "01-01-1900" writes an empty field. For example,
            ' that text gives just "|", while any other date text is written as displayed followed
            ' by "|".
            str1 = str1 & IIf(ddpfhkraappldt.Text = "01-01-1900", "", ddpfhkraappldt.Text) + "|"
            ' Here "+" binds tighter than "&", so EditValue + "|" is evaluated first as a
            ' late-bound Object addition and the result is then appended to str1.
            str1 = str1 & lefhkrapancopyattached.EditValue + "|"
            str1 = str1 & lefhkrapanexempted.EditValue + "|"
            str1 = str1 & lefhkrapancategory.EditValue + "|"
            str1 = str1 & lefhkrapanID.EditValue + "|"
            str1 = str1 & lefhkraipvflag.EditValue + "|"
            str1 = str1 & IIf(ddpfhkraipvdate.Text = "01-01-1900", "", ddpfhkraipvdate.Text) + "|"
            str1 = str1 & lefhkragender.EditValue + "|"
            str1 = str1 & IIf(ddpfhkracommencementdate.Text = "01-01-1900", "", ddpfhkracommencementdate.Text) + "|"
            str1 = str1 & lefhkranationality.EditValue + "|"
            str1 = str1 & lefhkraothernationality.EditValue + "|"
            str1 = str1 & lefhkracompanystatus.EditValue + "|"
            str1 = str1 + ctxtfhkracomstatuscommotherdet.Text + "|"
            str1 = str1 & lefhkraresstatus.EditValue + "|"
            str1 = str1 & lefhkraresproof.EditValue + "|"
            ' "NA" is treated as no value and written empty. IIf evaluates both branches and
            ' returns Object, hence the ToString.
            str1 = str1 + IIf(ctxtfhkraadharno.Text = "NA", "", ctxtfhkraadharno.Text).ToString + "|"
            ' This slot is always filled with the constant "Exists", whatever the form holds.
            str1 = str1 + "Exists|"
            str1 = str1 & lefhkraAnnualIncome.EditValue + "|"
            str1 = str1 & lefhkraoccupation.EditValue + "|"
            str1 = str1 + ctxtfhkraoccupationother.Text + "|"
            str1 = str1 & lefhkrapoliticalconn.EditValue + "|"
            str1 = str1 & lefhkradocsubmproof.EditValue + "|"
            str1 = str1 & lefhkraMaritalstatus.EditValue + "|"
            str1 = str1 + IIf(ntxtfhkranetworth.Text = "NA", "", ntxtfhkranetworth.Text).ToString + "|"
            str1 = str1 & IIf(ddpfhkranetworthdt.Text = "01-01-1900", "", ddpfhkranetworthdt.Text) + "|"
            str1 = str1 + ctxtfhkraincorpoplace.Text + "|"
            str1 = str1 + ctxtfhkraincorpootherinfo.Text + "|"
            str1 = str1 + ctxtfhkraregno.Text + "|"
            str1 = str1 & lefhkracorraddressproof.EditValue + "|"
            str1 = str1 & ctxtfhkracorrrefid.EditValue + "|"
            str1 = str1 & lefhkracorraddressstate.EditValue + "|"
            str1 = str1 & lefhkracorraddresscountry.EditValue + "|"
            ' These application-level values come from row 0 of the mode-7 query. Each is trimmed,
            ' and an "NA" value is written empty, matching the rule used for the text boxes above.
            str1 = str1 + IIf(dt4.Rows(0)("SH_CORRPERM_TRUSTEESHIP_CNTRY").ToString.Trim = "NA", "", dt4.Rows(0)("SH_CORRPERM_TRUSTEESHIP_CNTRY").ToString.Trim).ToString + "|"
            str1 = str1 + IIf(dt4.Rows(0)("appl_ratl_1").ToString.Trim = "NA", "", dt4.Rows(0)("appl_ratl_1").ToString.Trim).ToString + "|"
            str1 = str1 + IIf(dt4.Rows(0)("appl_ratl_2").ToString.Trim = "NA", "", dt4.Rows(0)("appl_ratl_2").ToString.Trim).ToString + "|"
            str1 = str1 + IIf(dt4.Rows(0)("appl_ratl_3").ToString.Trim = "NA", "", dt4.Rows(0)("appl_ratl_3").ToString.Trim).ToString + "|"
            str1 = str1 + IIf(dt4.Rows(0)("appl_lbty_ratg").ToString.Trim = "NA", "", dt4.Rows(0)("appl_lbty_ratg").ToString.Trim).ToString + "|"
            str1 = str1 + IIf(dt4.Rows(0)("MCT32").ToString.Trim = "NA", "", dt4.Rows(0)("MCT32").ToString.Trim).ToString + "|"
            str1 = str1 & IIf(ddpfhkracorrproofdt.Text = "01-01-1900", "", ddpfhkracorrproofdt.Text) + "|"
            str1 = str1 & lefhkrapfrstate.EditValue + "|"
            str1 = str1 & lefhkrapfrcountry.EditValue + "|"
            str1 = str1 & lefhkraPFRAddproof.EditValue + "|"
            str1 = str1 + ctxtfhkraPFRrefid.Text + "|"
            str1 = str1 & IIf(ddpfhkrapfrproofdt.Text = "01-01-1900", "", ddpfhkrapfrproofdt.Text) + "|"
            ' Unlike the neighbouring query columns, IPV_CODE is only trimmed and is written even
            ' when it reads "NA".
            str1 = str1 + dt4.Rows(0)("IPV_CODE").ToString.Trim + "|"
            str1 = str1 + ctxtfhkraIPVPersonname.Text.ToString + "|"
            str1 = str1 + ctxtfhkraIPVDesignation.Text.ToString + "|"
            str1 = str1 + ctxtfhkraIPVOrgname.Text.ToString + "|"
            str1 = str1 & ctxtfhkracorrstateother.EditValue + "|"
            str1 = str1 & ctxtfhkrapfrstateother.EditValue + "|"
            str1 = str1 + ctxtkra1PlaceofBirth.Text.ToString + "|"
            str1 = str1 & leKraAddnlUpdateType.EditValue + "|"
            str1 = str1 & lekraAcHolderTypeFlag.EditValue + "|"
            str1 = str1 & leAcHolderType.EditValue + "|"
            str1 = str1 & leAcTypeCentralKyc.EditValue + "|"
            str1 = str1 & leFatherSpouseFlag.EditValue + "|"
            str1 = str1 & leFatherSpousePrefix.EditValue + "|"
            str1 = str1 & leCountryofIncorporation.EditValue + "|"
            str1 = str1 & leCountryofResidence.EditValue + "|"
            str1 = str1 & leIdentificationType.EditValue + "|"
            str1 = str1 & ctxtTaxIdNumber.EditValue + "|"
            str1 = str1 & leTINIssuingCountry.EditValue + "|"
            str1 = str1 & lePermanentAddressType.EditValue + "|"
            str1 = str1 & leCorrAddressType.EditValue + "|"
            str1 = str1 & leRiskCategory.EditValue + "|"
            str1 = str1 & ctxtIPVBranch.EditValue + "|"
            str1 = str1 & ctxtIPVEMPCode.EditValue + "|"
            str1 = str1 & ddpkycDeclarationDate.EditValue + "|"
            str1 = str1 & ctxtDeclarationplace.EditValue + "|"
            str1 = str1 + ctxtGenmothermaidenname.Text + "|"
            str1 = str1 + ctxtGenfathername.Text + "|"
            str1 = str1 + ctxtckycno1.Text + "|"
            str1 = str1 + ctxtfhkraEID.Text + "|"
            str1 = str1 & lefhckycidproof.EditValue + "|"
            str1 = str1 & lefhkraAppType.EditValue + "|"
            str1 = str1 + ctxtldnameasperPAN.Text + "|"
            str1 = str1 + ctxtfhfnameaspan.Text + "|"
            str1 = str1 + ctxtfhmnameaspan.Text + "|"
            str1 = str1 + ctxtfhlnameaspan.Text + "|"
            str1 = str1 + ctxtfhRelId.Text + "|"
            str1 = str1 + ctxtfhkravid.Text + "|"
            ' The check box becomes a single "Y" or "N" field.
            If chkFhUidVerification.Checked = True Then
                str1 = str1 + "Y|"
            Else
                str1 = str1 + "N|"
            End If
            str1 = str1 & IIf(ddpfhkraincomedate.Text = "01-01-1900", "", ddpfhkraincomedate.Text) + "|"
            str1 = str1 & IIf(chkfhkracustomer.CheckState = CheckState.Checked, "Y", "N") + "|"
            str1 = str1 & IIf(chkfhkracustomer.CheckState = CheckState.Checked, "Y", "N") + "|"
            ' Convert.ToString turns a Nothing EditValue into an empty string, so the field is
            ' empty rather than missing.
            str1 = str1 + Convert.ToString(leKraAddnlUpdateType.EditValue) + "|"
            ' The whole first holder record goes out as a single line, then the closing marker.
            ' Closing here flushes the cheque1 file before the remaining files are written.
            objwriter1.WriteLine(str1)
            objwriter1.WriteLine("</record>")
            objwriter1.Close()

            str = ""
            ' The second holder's line opens with the "<record>|" marker as its first field.
            str = str + "<record>|"
            str = str + ctxtshkracorrrefid.Text + "|"
            str = str & leshkracorraddproof.EditValue + "|"
            ' This date is written as its displayed text without the "01-01-1900" blanking that is
            ' applied to the IPV and net-worth dates of the same holder.
            str = str + ddpshkracorraddproofdt.Text + "|"
            str = str & leshkracorrstate.EditValue + "|"
            str = str & leshkracorrcountry.EditValue + "|"
            str = str + ctxtshkrapfrrefid.Text + "|"
            str = str & leshkrapfraddproof.EditValue + "|"
            ' Taking EditValue instead of Text means the date is turned into text by Visual
            ' Basic's late-bound conversion. The result need not look the same as the displayed
            ' date.
            str = str & ddpshkrapfraddproofdt.EditValue + "|"
            str = str & leshkrapfrstate.EditValue + "|"
            str = str & leshkrapfrcountry.EditValue + "|"
            str = str & leshkranationality.EditValue + "|"
            str = str & leshkraothernationality.EditValue + "|"
            str = str + ctxtshkraadharno.Text + "|"
            ' The IPV flag is taken from the lookup's displayed Text, while the first holder's IPV
            ' flag used EditValue.
            str = str + leshkraipvflag.Text + "|"
            str = str & IIf(ddpshkraipvdate.Text = "01-01-1900", "", ddpshkraipvdate.Text) + "|"
            str = str & leshkraresstatus.EditValue + "|"
            str = str & leshkraresproof.EditValue + "|"
            str = str + ntxtshkranetworth.Text + "|"
            str = str & IIf(ddpshkranetworthdt.Text = "01-01-1900", "", ddpshkranetworthdt.Text) + "|"
            str = str & leshkraoccupation.EditValue + "|"
            str = str + ctxtshkraotheroccup.Text + "|"
            str = str + ctxtshkraregno.Text + "|"
            str = str & leshkrapoliticalconn.EditValue + "|"
            str = str & leshkraannualincome.EditValue + "|"
            str = str & leshkramaritalstatus.EditValue + "|"
            str = str & leshkradocsubproof.EditValue + "|"
            str = str & leshkragender.EditValue + "|"
            str = str + ctxtshkrafathername.Text + "|"
            str = str + ctxtshkraisdno.Text + "|"
            str = str + ctxtshkrastdno.Text + "|"
            str = str + ctxtshkraresno.Text + "|"
            str = str + ctxtshkraofficeno.Text + "|"
            str = str + ctxtshkramobile.Text + "|"
            str = str + ctxtshkrafax.Text + "|"
            str = str & leshkrapanattached.EditValue + "|"
            str = str & leshkrapanexemp.EditValue + "|"
            str = str & leshkrapanexmpcatg.EditValue + "|"
            str = str & leshkrapanid.EditValue + "|"
            str = str + ctxtshkraIPVPersonname.Text + "|"
            str = str + ctxtshkraIPVDesignation.Text + "|"
            str = str + ctxtshkraIPVOrgname.Text + "|"
            str = str + ctxtshkracorrstateother.Text + "|"
            str = str + ctxtshkrapfrstateother.Text + "|"
            str = str + ctxtkra2PlaceofBirth.Text + "|"
            str = str & leshkraAcHolderTypeFlag.EditValue + "|"
            str = str & leshAcHolderType.EditValue + "|"
            str = str & leshAcTypeCentralKyc.EditValue + "|"
            str = str & leshFatherSpouseFlag.EditValue + "|"
            str = str & leshFatherSpousePrefix.EditValue + "|"
            str = str & leshCountryofIncorporation.EditValue + "|"
            str = str & leshCountryofResidence.EditValue + "|"
            str = str & leshIdentificationType.EditValue + "|"
            str = str + ctxtshTaxIdNumber.Text + "|"
            str = str & leshTINIssuingCountry.EditValue + "|"
            str = str & leshPermanentAddressType.EditValue + "|"
            str = str & leshCorrAddressType.EditValue + "|"
            str = str & leshRiskCategory.EditValue + "|"
            str = str + ctxtshIPVBranch.Text + "|"
            str = str + ctxtshIPVEMPCode.Text + "|"
            str = str & ddpshkycDeclarationDate.EditValue + "|"
            str = str + ctxtshDeclarationplace.Text + "|"
            str = str + ctxtshGenmothername.Text + "|"
            str = str + ctxtckycno2.Text + "|"
            str = str + ctxtShkraEID.Text + "|"
            str = str & leshckycidproof.EditValue + "|"
            str = str + ctxtldshnameasperPAN.Text + "|"
            str = str + ctxtshfnameaspan.Text + "|"
            str = str + ctxtshmnameaspan.Text + "|"
            str = str + ctxtshlnameaspan.Text + "|"
            str = str + ctxtShRelId.Text + "|"
            str = str + ctxtshkravid.Text + "|"
            str = str & IIf(ddpshkraincomedate.Text = "01-01-1900", "", ddpshkraincomedate.Text) + "|"
            str = str & IIf(chkkrshacustomer.CheckState = CheckState.Checked, "Y", "N") + "|"
            str = str & IIf(chkshkramodified.CheckState = CheckState.Checked, "Y", "N") + "|"
            ' The update-type field comes before the UID verification flag in this record, whereas
            ' in the first holder's record the flag comes before the income date.
            str = str + Convert.ToString(leshkraupdatetype.EditValue) + "|"

            If chkShUidVerification.Checked = True Then
                str = str + "Y|"
            Else
                str = str + "N|"
            End If

            ' Written to the fhkra file, which stays open so the third holder and the tab-page
            ' lines follow in the same file.
            objwriter.WriteLine(str)

            str = ""
            ' The third holder's line has the same field order as the second holder's line,
            ' reading the third holder's controls.
            str = str + "<record>|"
            str = str + ctxtthkracorrrefid.Text + "|"
            str = str & lethkracorraddproof.EditValue + "|"
            str = str + ddpthkracorraddproofdt.Text + "|"
            str = str & lethkracorrstate.EditValue + "|"
            str = str & lethkracorrcountry.EditValue + "|"
            str = str + ctxtthkrapfrrefid.Text + "|"
            str = str & lethkrapfraddproof.EditValue + "|"
            str = str & ddpthkrapfraddproofdt.EditValue + "|"
            str = str & lethkrapfrstate.EditValue + "|"
            str = str & lethkrapfrcountry.EditValue + "|"
            str = str & lethkranationality.EditValue + "|"
            str = str & lethkraothernationality.EditValue + "|"
            str = str + ctxtthkraadharno.Text + "|"
            str = str + lethkraipvflag.Text + "|"
            str = str & IIf(ddpthkraipvdt.Text = "01-01-1900", "", ddpthkraipvdt.Text) + "|"
            str = str & lethkraresstatus.EditValue + "|"
            str = str & lethkraresproof.EditValue + "|"
            str = str + ntxtthkranetworth.Text + "|"
            str = str & IIf(ddpthkranetworthdt.Text = "01-01-1900", "", ddpthkranetworthdt.Text) + "|"
            str = str & lethkraoccupation.EditValue + "|"
            str = str + ctxtthkraotheroccupation.Text + "|"
            str = str + ctxtthkraregno.Text + "|"
            str = str & lethkrapoliticalconn.EditValue + "|"
            str = str & lethkraannualincome.EditValue + "|"
            str = str & lethkramaritalstatus.EditValue + "|"
            str = str & lethkradocsubproof.EditValue + "|"
            str = str & lethkragender.EditValue + "|"
            str = str + ctxtthkrafathername.Text + "|"
            str = str + ctxtthkraisdno.Text + "|"
            str = str + ctxtthkrastdno.Text + "|"
            str = str + ctxtthkraresidence.Text + "|"
            str = str + ctxtthkraofficeno.Text + "|"
            str = str + ctxtthkramobile.Text + "|"
            str = str + ctxtthkrafaxno.Text + "|"
            str = str & lethkrapancopyattached.EditValue + "|"
            str = str & lethkrapanexempted.EditValue + "|"
            str = str & lethkrapanexmpcateg.EditValue + "|"
            str = str & lethkrapanid.EditValue + "|"
            str = str + ctxtthkraIPVPersonname.Text + "|"
            str = str + ctxtthkraIPVDesignation.Text + "|"
            str = str + ctxtthkraIPVOrgname.Text + "|"
            str = str + ctxtthkracorrstateother.Text + "|"
            str = str + ctxtthkrapfrstateother.Text + "|"
            str = str + ctxtkra3PlaceofBirth.Text + "|"
            str = str & lethkraAcHolderTypeFlag.EditValue + "|"
            str = str & lethAcHolderType.EditValue + "|"
            str = str & lethAcTypeCentralKyc.EditValue + "|"
            str = str & lethFatherSpouseFlag.EditValue + "|"
            str = str & lethFatherSpousePrefix.EditValue + "|"
            str = str & lethCountryofIncorporation.EditValue + "|"
            str = str & lethCountryofResidence.EditValue + "|"
            str = str & lethIdentificationType.EditValue + "|"
            str = str + ctxtthTaxIdNumber.Text + "|"
            str = str & lethTINIssuingCountry.EditValue + "|"
            str = str & lethPermanentAddressType.EditValue + "|"
            str = str & lethCorrAddressType.EditValue + "|"
            str = str & lethRiskCategory.EditValue + "|"
            str = str + ctxtthIPVBranch.Text + "|"
            str = str + ctxtthIPVEMPCode.Text + "|"
            str = str & ddpthkycDeclarationDate.EditValue + "|"
            str = str + ctxtthDeclarationplace.Text + "|"
            str = str + ctxtthGenmothername.Text + "|"
            str = str + ctxtckycno3.Text + "|"
            str = str + ctxtthkraEID.Text + "|"
            str = str & lethckycidproof.EditValue + "|"
            str = str + ctxtldthnameasperPAN.Text + "|"
            str = str + ctxtthfnameaspan.Text + "|"
            str = str + ctxtthmnameaspan.Text + "|"
            str = str + ctxtthlnameaspan.Text + "|"
            str = str + ctxtThRelId.Text + "|"
            str = str + ctxtthkravid.Text + "|"
            str = str & IIf(ddpthkraincomedate.Text = "01-01-1900", "", ddpthkraincomedate.Text) + "|"
            str = str & IIf(chkthkracustomer.CheckState = CheckState.Checked, "Y", "N") + "|"
            str = str & IIf(chkthkramodified.CheckState = CheckState.Checked, "Y", "N") + "|"
            str = str + Convert.ToString(leshkraupdatetype.EditValue) + "|"
            If chkThUidVerification.Checked = True Then
                str = str + "Y|"
            Else
                str = str + "N|"
            End If
            ' Second line of the fhkra file, after the second holder's line.
            objwriter.WriteLine(str)

            ' Each page of XtraTabControl2 adds one line to the fhkra file. Controls are located
            ' by name, built from the page caption, instead of being referenced directly.
            For Each p As DevExpress.XtraTab.XtraTabPage In XtraTabControl2.TabPages
                ' String.Replace is not affected by Option Compare Text, so only the upper-case
                ' "NA" is removed. For example, a page captioned "2NA" gives "2" and looks for
                ' controls such as "ldd2addrproof".
                Dim tabName As String = p.Text.Replace("NA", "")
                ' Controls.Find with True searches every nested container on the page.
                ' FirstOrDefault gives Nothing when no control has that name, and TryCast gives
                ' Nothing when the control is of another type, so each variable is either the
                ' expected editor or Nothing.
                Dim le01 As LookUpEdit = TryCast(p.Controls.Find(String.Format("ldd{0}addrproof", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te02 As TextEdit = TryCast(p.Controls.Find(String.Format("ldd{0}partyacno", tabName), True).FirstOrDefault(), TextEdit)
                Dim de03 As DateEdit = TryCast(p.Controls.Find(String.Format("ldd{0}staateddiscno", tabName), True).FirstOrDefault(), DateEdit)
                Dim le04 As LookUpEdit = TryCast(p.Controls.Find(String.Format("ldd{0}desigddt", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te05 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}shldh", tabName), True).FirstOrDefault(), TextEdit)
                Dim le06 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}bsepancirdt", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le07 As LookUpEdit = TryCast(p.Controls.Find(String.Format("lde{0}fcyexddtype", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim ce08 As CheckEdit = TryCast(p.Controls.Find(String.Format("txt{0}lise3yrstion", tabName), True).FirstOrDefault(), CheckEdit)
                Dim ce09 As CheckEdit = TryCast(p.Controls.Find(String.Format("txt{0}acknboacknord", tabName), True).FirstOrDefault(), CheckEdit)
                Dim le10 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}tandtradno", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te11 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}fcytradutin", tabName), True).FirstOrDefault(), TextEdit)
                Dim de12 As DateEdit = TryCast(p.Controls.Find(String.Format("ddp{0}addproofsumbdt", tabName), True).FirstOrDefault(), DateEdit)
                Dim le13 As LookUpEdit = TryCast(p.Controls.Find(String.Format("leshkratanded{0}tdsstat", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te14 As TextEdit = TryCast(p.Controls.Find(String.Format("ddp{0}tdsdt", tabName), True).FirstOrDefault(), TextEdit)
                Dim le15 As LookUpEdit = TryCast(p.Controls.Find(String.Format("panstno{0}ipv", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te16 As TextEdit = TryCast(p.Controls.Find(String.Format("leshknominate{0}", tabName), True).FirstOrDefault(), TextEdit)
                Dim ce17 As CheckEdit = TryCast(p.Controls.Find(String.Format("chkshkraopt{0}", tabName), True).FirstOrDefault(), CheckEdit)
                Dim te18 As TextEdit = TryCast(p.Controls.Find(String.Format("txtshkranmididno{0}", tabName), True).FirstOrDefault(), TextEdit)
                Dim te19 As TextEdit = TryCast(p.Controls.Find(String.Format("ldd{0}dp", tabName), True).FirstOrDefault(), TextEdit)
                Dim le20 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}dpnohld", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le21 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txtshkradp{0}partyclientid", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te22 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}accno", tabName), True).FirstOrDefault(), TextEdit)
                Dim te23 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}mobile", tabName), True).FirstOrDefault(), TextEdit)
                Dim te24 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}email", tabName), True).FirstOrDefault(), TextEdit)
                Dim le25 As LookUpEdit = TryCast(p.Controls.Find(String.Format("leshkraholdt{0}", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le26 As LookUpEdit = TryCast(p.Controls.Find(String.Format("leshkraben{0}", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le27 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}dob", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le28 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}incorplace", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim de29 As DateEdit = TryCast(p.Controls.Find(String.Format("txt{0}regnumber", tabName), True).FirstOrDefault(), DateEdit)
                Dim te30 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}incorpcountry", tabName), True).FirstOrDefault(), TextEdit)
                Dim le31 As LookUpEdit = TryCast(p.Controls.Find(String.Format("ddp{0}incorpdate", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te32 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}geninfo", tabName), True).FirstOrDefault(), TextEdit)
                Dim le33 As LookUpEdit = TryCast(p.Controls.Find(String.Format("le{0}adprooftyp", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te34 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}proofidno", tabName), True).FirstOrDefault(), TextEdit)
                Dim te35 As TextEdit = TryCast(p.Controls.Find(String.Format("lookshkraidstate{0}", tabName), True).FirstOrDefault(), TextEdit)
                Dim te36 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}gramasabpanno", tabName), True).FirstOrDefault(), TextEdit)
                Dim te37 As TextEdit = TryCast(p.Controls.Find(String.Format("lookshkraincomecontry{0}", tabName), True).FirstOrDefault(), TextEdit)
                Dim te38 As TextEdit = TryCast(p.Controls.Find(String.Format("leshkra{0}fcycntry", tabName), True).FirstOrDefault(), TextEdit)
                Dim te39 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}networth", tabName), True).FirstOrDefault(), TextEdit)
                Dim le40 As LookUpEdit = TryCast(p.Controls.Find(String.Format("ddeshkra{0}nwodt", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le41 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}netwpro", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim de42 As DateEdit = TryCast(p.Controls.Find(String.Format("ctxtshkra{0}periodicity", tabName), True).FirstOrDefault(), DateEdit)
                Dim te43 As TextEdit = TryCast(p.Controls.Find(String.Format("leshkra{0}adresstype", tabName), True).FirstOrDefault(), TextEdit)
                Dim te44 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}additionnaladdress1", tabName), True).FirstOrDefault(), TextEdit)
                Dim te45 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}additionnaladdress2", tabName), True).FirstOrDefault(), TextEdit)
                Dim te46 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}additionnaladdress3", tabName), True).FirstOrDefault(), TextEdit)
                Dim te47 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}additionnalcity", tabName), True).FirstOrDefault(), TextEdit)
                Dim te48 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}additionnalstate", tabName), True).FirstOrDefault(), TextEdit)
                Dim te49 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}addcntry", tabName), True).FirstOrDefault(), TextEdit)
                Dim te50 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}postalcode", tabName), True).FirstOrDefault(), TextEdit)
                Dim de51 As DateEdit = TryCast(p.Controls.Find(String.Format("chkshkraout{0}", tabName), True).FirstOrDefault(), DateEdit)
                Dim le52 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}outadd", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te53 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}postaladd", tabName), True).FirstOrDefault(), TextEdit)
                Dim le54 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}corraddrs", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le55 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}sameaddress", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le56 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}pol", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le57 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}fromyear", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le58 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}toyear", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le59 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}detailscon", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te60 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}Areaofbusiness", tabName), True).FirstOrDefault(), TextEdit)
                Dim le61 As LookUpEdit = TryCast(p.Controls.Find(String.Format("lerp{0}positionheld", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le62 As LookUpEdit = TryCast(p.Controls.Find(String.Format("lefpep{0}", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le63 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txt{0}kraaddtlupdatetype", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le64 As LookUpEdit = TryCast(p.Controls.Find(String.Format("txtshkraoptaflag{0}", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le65 As LookUpEdit = TryCast(p.Controls.Find(String.Format("le{0}addtlfield1", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te66 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}addtlfield2", tabName), True).FirstOrDefault(), TextEdit)
                Dim le67 As LookUpEdit = TryCast(p.Controls.Find(String.Format("le{0}addtlfield3", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le68 As LookUpEdit = TryCast(p.Controls.Find(String.Format("le{0}addtlfield4", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te69 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}addtlfield5", tabName), True).FirstOrDefault(), TextEdit)
                Dim te70 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}addtlfield6", tabName), True).FirstOrDefault(), TextEdit)
                Dim de71 As DateEdit = TryCast(p.Controls.Find(String.Format("ddp{0}addtlfield7", tabName), True).FirstOrDefault(), DateEdit)
                Dim te72 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}addtlfield8", tabName), True).FirstOrDefault(), TextEdit)
                Dim te73 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}addtlfield9", tabName), True).FirstOrDefault(), TextEdit)
                Dim le74 As LookUpEdit = TryCast(p.Controls.Find(String.Format("le{0}addtlfield10", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim le75 As LookUpEdit = TryCast(p.Controls.Find(String.Format("le{0}addtlfield11", tabName), True).FirstOrDefault(), LookUpEdit)
                Dim te76 As TextEdit = TryCast(p.Controls.Find(String.Format("txt{0}addtlfield12", tabName), True).FirstOrDefault(), TextEdit)
                Dim le77 As LookUpEdit = TryCast(p.Controls.Find(String.Format("le{0}addtlfield13", tabName), True).FirstOrDefault(), LookUpEdit)
                ' Controls read without "?.", including te02, de03, te11, le20, le21, te18, le25,
                ' ce08, ce09, ce17 and le77, must exist on every page with the expected type. If
                ' one is absent, the NullReferenceException ends the save through the Catch.
                If te02.Text IsNot Nothing Or te02.Text.Trim <> "" Then
                    str = ""
                    ' shortkraaddtlparty receives the raw page caption, not tabName with "NA"
                    ' removed. Its result is the first field of the line.
                    str = str + shortkraaddtlparty(p.Text).ToString + "|"
                    str = str + te02.Text + "|"
                    ' With "?.", an absent control yields Nothing. Nothing + "|" gives "|" under
                    ' late binding, so the field is written empty instead of failing.
                    str = str & le01?.EditValue + "|"
                    str = str + de03.Text + "|"
                    str = str & le04?.EditValue + "|"
                    str = str & le06?.EditValue + "|"
                    str = str + te11.Text + "|"
                    str = str & le10?.EditValue + "|"
                    str = str + de12.Text + "|"
                    str = str & le13?.EditValue + "|"
                    str = str & le15?.EditValue + "|"
                    str = str & le21.EditValue + "|"
                    str = str & le20.EditValue + "|"
                    str = str + te18.Text + "|"
                    str = str & le52?.EditValue + "|"
                    ' Same placeholder rule as the holder dates: "01-01-1900" is written as an
                    ' empty field.
                    str = str & IIf(de51.Text = "01-01-1900", "", de51.Text) + "|"
                    str = str & le41?.EditValue + "|"
                    str = str & le40?.EditValue + "|"
                    str = str + te43.Text + "|"
                    str = str & IIf(de42.Text = "01-01-1900", "", de42.Text) + "|"
                    str = str & le33?.EditValue + "|"
                    str = str + te32.Text + "|"
                    str = str + te30.Text + "|"
                    str = str & le28?.EditValue + "|"
                    str = str & le31?.EditValue + "|"
                    str = str & le26?.EditValue + "|"
                    str = str & le27?.EditValue + "|"
                    str = str & le25.EditValue + "|"
                    str = str + te76.Text + "|"
                    str = str + te39.Text + "|"
                    str = str + te38.Text + "|"
                    str = str + te35.Text + "|"
                    str = str + te37.Text + "|"
                    str = str + te36.Text + "|"
                    str = str + te34.Text + "|"
                    str = str & le56?.EditValue + "|"
                    str = str & le54?.EditValue + "|"
                    str = str & le55?.EditValue + "|"
                    str = str & te53?.EditValue + "|"
                    str = str + te50.Text + "|"
                    str = str + te49.Text + "|"
                    str = str + te48.Text + "|"
                    str = str + te05.Text + "|"
                    str = str + te14.Text + "|"
                    str = str + te24.Text + "|"
                    str = str & le57?.EditValue + "|"
                    str = str & le58?.EditValue + "|"
                    str = str & le59?.EditValue + "|"
                    str = str & le74?.EditValue + "|"
                    str = str & le75?.EditValue + "|"
                    str = str & le61?.EditValue + "|"
                    str = str & le62?.EditValue + "|"
                    str = str & le65?.EditValue + "|"
                    str = str + te66.Text + "|"
                    str = str & le67?.EditValue + "|"
                    str = str & le64?.EditValue + "|"
                    str = str & le63?.EditValue + "|"
                    str = str & le68?.EditValue + "|"
                    str = str + te69.Text + "|"
                    str = str + te70.Text + "|"
                    ' Unlike the other dates on the page, this one is taken from EditValue, so it
                    ' is converted by late binding instead of using the displayed text.
                    str = str & de71.EditValue + "|"
                    str = str + te72.Text + "|"
                    str = str + te73.Text + "|"
                    str = str + te60.Text + "|"
                    str = str + te16.Text + "|"
                    str = str & le77.EditValue + "|"
                    str = str + te44.Text + "|"
                    str = str + te47.Text + "|"
                    str = str + te46.Text + "|"
                    str = str + te45.Text + "|"
                    str = str + te23.Text + "|"
                    str = str + te19.Text + "|"
                    str = str & IIf(de29.Text = "01-01-1900", "", de29.Text) + "|"
                    str = str & IIf(ce08.CheckState = CheckState.Checked, "Y", "N") + "|"
                    str = str & IIf(ce09.CheckState = CheckState.Checked, "Y", "N") + "|"
                    str = str & le07?.EditValue + "|"
                    ' ce17 contributes the last field of the page line as "Y" or "N".
                    If ce17.Checked = True Then
                        str = str + "Y|"
                    Else
                        str = str + "N|"
                    End If
                End If
                ' The WriteLine is outside the If, so every pass of the loop writes one line.
                objwriter.WriteLine(str)
            Next
            ' One closing marker follows the second holder, third holder and page lines. Close
            ' flushes the fhkra file.
            objwriter.WriteLine("</record>")
            objwriter.Close()

            ' gv collects one director row at a time. The uploadkra file has no opening "<record>"
            ' line, only the closing marker written after the loop.
            Dim gv As String = ""
            With grVwkradirector
                ' RowCount covers the rows currently shown by the grid view. For two directors the
                ' file gets two lines of 29 fields each, then "</record>".
                For c = 0 To .RowCount - 1
                    ' Each cell is converted with ToString and trimmed. The column field names
                    ' must exist in the grid's data source for these reads to return values.
                    gv = gv + .GetRowCellValue(c, "client1IDNO").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1secstatus").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1securdesc").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1panno").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1panstate").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1pancat").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1paniddtls").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1paniddteval").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndaddrline1").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndaddrline2").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndaddcity").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndaddstate").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndaddcntry").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndpincode").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndregaddrline1").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndregaddrline2").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndregaddrcity").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndregaddrstate").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndregaddrcntry").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndregpincode").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndhlddtls").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndbenidof").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmndbenidno").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmnddobinc").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmminplooch").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmminregno").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1cmmnincofc").ToString.Trim + "|"
                    gv = gv + .GetRowCellValue(c, "client1incordate").ToString.Trim + "|"
                    objwriter2.WriteLine(gv)
                    ' Reset after each write so the next row does not carry the previous row's
                    ' fields.
                    gv = ""
                Next
            End With
            ' With an empty grid the file holds only this closing line.
            objwriter2.WriteLine("</record>")
            objwriter2.Close()

            str = ""
            ' The power-of-attorney record is written to the uploadcheque1 file and opens with the
            ' same "<record>|" marker as the holder lines.
            str = str + "<record>|"
            str = str & leckpoakraAcHolderTypeFlag.EditValue + "|"
            str = str & leckpoaAcHolderType.EditValue + "|"
            str = str & leckpoaAcTypeCentralKyc.EditValue + "|"
            str = str & leckpoaFatherSpouseFlag.EditValue + "|"
            str = str & leckpoaFatherSpousePrefix.EditValue + "|"
            str = str & leckpoaCountryofIncorporation.EditValue + "|"
            str = str & leckpoaCountryofResidence.EditValue + "|"
            str = str & leckpoaIdentificationType.EditValue + "|"
            str = str + ctxtckpoaTaxIdNumber.Text + "|"
            str = str & leckpoaTINIssuingCountry.EditValue + "|"
            str = str & leckpoaPermanentAddressType.EditValue + "|"
            str = str & leckpoaCorrAddressType.EditValue + "|"
            str = str & leckpoaRiskCategory.EditValue + "|"
            str = str + ctxtckpoaIPVBranch.Text + "|"
            str = str + ctxtckpoaIPVEMPCode.Text + "|"
            str = str & ddpckpoakycDeclarationDate.EditValue + "|"
            str = str + ctxtckpoaDeclarationplace.Text + "|"
            str = str + ctxtckpoaGenmothername.Text + "|"
            str = str + ctxtckpoakrafathername.Text + "|"
            str = str & leckpoaprefix.EditValue + "|"
            str = str & lepoackycidproof.EditValue + "|"
            ' This appends one empty field, giving 22 fields after the marker. That matches the
            ' guardian line below, whose 22nd field is the guardian gender.
            str = str + "|"
            ' The file stays open so the guardian record follows on the next line.
            objwriter3.WriteLine(str)

            str = ""
            ' The guardian record has the same field order as the power-of-attorney record, read
            ' from the guardian controls, and ends with the gender in place of the empty field.
            str = str + "<record>|"
            str = str & leckgurkraAcHolderTypeFlag.EditValue + "|"
            str = str & leckgurAcHolderType.EditValue + "|"
            str = str & leckgurAcTypeCentralKyc.EditValue + "|"
            str = str & leckgurFatherSpouseFlag.EditValue + "|"
            str = str & leckgurFatherSpousePrefix.EditValue + "|"
            str = str & leckgurCountryofIncorporation.EditValue + "|"
            str = str & leckgurCountryofResidence.EditValue + "|"
            str = str & leckgurIdentificationType.EditValue + "|"
            str = str + ctxtckgurTaxIdNumber.Text + "|"
            str = str & leckgurTINIssuingCountry.EditValue + "|"
            str = str & leckgurPermanentAddressType.EditValue + "|"
            str = str & leckgurCorrAddressType.EditValue + "|"
            str = str & leckgurRiskCategory.EditValue + "|"
            str = str + ctxtckgurIPVBranch.Text + "|"
            str = str + ctxtckgurIPVEMPCode.Text + "|"
            str = str & ddpckgurkycDeclarationDate.EditValue + "|"
            str = str + ctxtckgurDeclarationplace.Text + "|"
            str = str + ctxtckgurGenmothername.Text + "|"
            str = str + ctxtckgurkrafathername.Text + "|"
            str = str & leckgurprefix.EditValue + "|"
            str = str & legurckycidproof.EditValue + "|"
            str = str & leckycguardiangender.EditValue + "|"
            objwriter3.WriteLine(str)
            ' A single closing marker follows both records, then Close flushes uploadcheque1
            ' before compression.
            objwriter3.WriteLine("</record>")
            objwriter3.Close()

            ' Compression starts only after all four writers are closed, so every file is complete
            ' on disk when zipfile reads it. Each call receives the folder and the bare file name.
            zipfile(ScrXmlPath, sbsxmlfhkradec)
            zipfile(ScrXmlPath, sbsxmlchequedec)
            ' The Boolean results of the last two calls are kept in locals, while the results of
            ' the first two calls are discarded.
            Dim uploadKraZipped As Boolean = zipfile(ScrXmlPath, sbsxmuploadkradec)
            Dim uploadChequeZipped As Boolean = zipfile(ScrXmlPath, sbsxmluploadchequedec)
        Catch ex As Exception
            ' The exception is reported through the shared handler first, and then the writers are
            ' released.
            ExceptionError(ex, Me)
            ' Disposing a writer that was already closed above has no further effect. A writer
            ' still open at the time of the failure is flushed and closed here, so its file is not
            ' left locked.
            objwriter?.Dispose()
            objwriter1?.Dispose()
            objwriter2?.Dispose()
            objwriter3?.Dispose()
        End Try
    End Sub


End Class
