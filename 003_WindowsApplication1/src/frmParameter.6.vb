' Saves the parameter screen: the Save handler first checks that each checked feature option has
' its related fields filled, then insists on edit mode, then asks for confirmation before
' gathering the form's values. Two text files are written under ApplicationPath, one from the
' dtbData table and one from the grVwldfirm grid. Their generated names travel, together with more
' than a hundred other settings, in a positional ArrayList sent through clsServerComm.SendCommand,
' after the same settings are echoed one per line to Logger. The first two characters of the reply
' decide whether the form is reloaded and locked or left in edit mode. Option Compare Text makes
' every string comparison in this file case-insensitive, including strAction against "Edit",
' arrParameters(16) against "POOLED" and the reply prefix against "2B".
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports Microsoft.Win32
Imports TORVEDOR.TORVEDOR
Imports System.Text
Imports DevExpress.Utils
Imports CCMService.Common
Imports DevExpress.XtraGrid
Imports System.IO
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Utils.Menu
Imports DevExpress.LookAndFeel
Imports CCMService.Entity

'************************************************************************
'Purpose : Parameter Screen 
'************************************************************************

Partial Public Class frmParameter
    Inherits DevExpress.XtraEditors.XtraForm

#Region "***** Functions and subs *****"

#Region " Validation for folder paths and Host Configuration "

    ''' <summary>
    ''' Handles the Save button. The order of steps matters: the field checks for each checked
    ''' option come first, then the edit-mode check, then the Yes/No/Cancel prompt, and only Yes
    ''' writes files, logs settings and contacts the server. Each failing check shows one message
    ''' and returns, so the user sees only the first problem found. Any exception in the body,
    ''' including file or server errors, reaches the single Catch at the end.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            Dim strexportpath As String = ""
            Dim strCreditPool As String = ""
            If chkKraDocExport.CheckState = CheckState.Checked Then
                ' Select Case True runs the first Case whose expression is True, and a
                ' comma-separated Case matches when any one of its tests is True. So one blank
                ' field among the nine KRA document boxes is enough to stop the save.
                Select Case True
                    Case ctxtMainDocument.Text.Trim = "", ctxtFirstHolDocID.Text.Trim = "", ctxtFirstHolPageNo.Text.Trim = "", ctxtSecondHolDocID.Text.Trim = "", ctxtSecondHolPageNo.Text.Trim = "", ctxtThirdHolDocID.Text.Trim = "", ctxtThirdHolPageNo.Text.Trim = "", ctxtNonIndividualDocID.Text.Trim = "", ctxtNonIndividualPageNo.Text.Trim = ""
                        Dim dlga As DialogResult
                        dlga = XtraMessageBox.Show("Kindly provide the value for KRA Document export.", "" & Text)
                        Exit Sub
                End Select
            End If
            ' The DP status check needs URL, user and password. The values are trimmed, so a field
            ' holding only spaces counts as blank here.
            If chkDpStatusCheck.CheckState = CheckState.Checked Then
                Select Case True
                    Case ctxtDpStatusPwd.Text.Trim = "", ctxtDpStatusURL.Text.Trim = "", ctxtDpStatusUser.Text.Trim = ""
                        Dim dlgbct As DialogResult
                        dlgbct = XtraMessageBox.Show("Kindly provide the value for DP Status check configuration.", "" & Text)
                        Exit Sub
                End Select
            End If
            ' Doc FTP settings are checked only for presence, and the port text is not parsed.
            ' Later it goes through Val, so a port of "abc" passes this test and becomes 0, while
            ' "21x" becomes 21.
            If chkDocFTPServerFlag.CheckState = CheckState.Checked Then
                Select Case True
                    Case ctxtDocHostName.Text.Trim = "", ctxtDocFTPUserID.Text.Trim = "", ctxtDocFTPUserPassword.Text.Trim = "", ntxtDocPortNumber.Text.Trim = ""
                        Dim dlgdct As DialogResult
                        dlgdct = XtraMessageBox.Show("Kindly provide the value for Doc FTP server configuration.", "" & Text)
                        Exit Sub
                End Select
            End If
            ' When central KYC registration is checked, all five codes must be non-blank. The same
            ' five values are later logged and sent in this order.
            If chkCentralKYCReg.CheckState = CheckState.Checked Then
                Select Case True
                    Case ctxtFICode.Text.Trim = "", ctxtRegionCode.Text.Trim = "", ctxtBranchCode.Text.Trim = "", ctxtIPVOrgCode.Text.Trim = "", ctxtckycuploademp.Text.Trim = ""
                        XtraMessageBox.Show("Kindly provide the value for CKYC configuration.", "" & Text)
                        Exit Sub
                End Select
            End If
            ' This and the next single-field checks follow one pattern: the related value is
            ' required only while its checkbox is checked. An unchecked box lets a blank value
            ' through to the server.
            If chkmodverifyfromccm.CheckState = CheckState.Checked Then
                Select Case True
                    Case ctxtmodifyverifyuserid.Text.Trim = ""
                        XtraMessageBox.Show("Kindly provide the value for Signatory user id.", "" & Text)
                        Exit Sub
                End Select
            End If
            If chkboexportstaticuser.CheckState = CheckState.Checked Then
                Select Case True
                    Case ctxtboexpstaticuserid.Text.Trim = ""
                        Dim dlg As DialogResult
                        dlg = XtraMessageBox.Show("Kindly provide the value for BO Export static user id.", "" & Text)
                        Exit Sub

                End Select
            End If
            ' Either automatic email or automatic SMS being checked is enough to require the
            ' service URL. Both flags and the single URL are sent later as separate entries.
            If chkautoemail.CheckState = CheckState.Checked Or chkautosms.CheckState = CheckState.Checked Then
                Select Case True
                    Case ctxtserviceurl.Text.Trim = ""
                        XtraMessageBox.Show("Kindly provide the value for Service URL.", "" & Text)
                        Exit Sub
                End Select
            End If
            ' The reminder time is only checked for presence. When the box is unchecked and the
            ' field is empty, a 0 is logged and sent in its place.
            If chkemailverifyflag.CheckState = CheckState.Checked Then
                Select Case True
                    Case ctxtemailverifyremindtime.Text.Trim = ""
                        XtraMessageBox.Show("Kindly provide the value for Email verification reminder time.", "" & Text)
                        Exit Sub
                End Select
            End If
            ' The verification key is required only while mobile verification is checked. The log
            ' later writes asterisks for it, while the list sent to the server carries the trimmed
            ' text.
            If chkmobileverifyflag.CheckState = CheckState.Checked Then
                Select Case True
                    Case ctxtmobileverifykey.Text.Trim = ""
                        Dim dlga As DialogResult
                        dlga = XtraMessageBox.Show("Kindly provide the value for TAC number verification key.", "" & Text)
                        Exit Sub

                End Select
            End If
            ' Unlike the checks above, these four NSDL PAN fields are compared without Trim, so a
            ' field of spaces passes. The message joins the form caption onto the text and gives
            ' no separate caption argument.
            If chkNSDLPanVerify.Checked Then
                Select Case True
                    Case txtCerSerialNo.Text = "", txtPanVerfiyUrl.Text = "", txtPanAPIVersion.Text = "", txtUserId.Text = ""
                        Dim dlga As DialogResult
                        dlga = XtraMessageBox.Show("Kindly provide the values for NSDL Pan verification in Host Details Tab. " & Text)
                        Exit Sub
                End Select
            End If
            ' The edit-mode check runs after the field checks, so blank-field messages can appear
            ' even when the form is not in edit mode.
            If strAction <> "Edit" Then
                XtraMessageBox.Show("Parameter details should be accessed only through EDIT mode.", "" & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The chosen button is stored as text and converted back for the comparisons below, so
            ' Yes, No and Cancel each still select their own branch.
            Dim dlgResult As String = XtraMessageBox.Show("Do you want to save Parameter details ?", "" & Text, MessageBoxButtons.YesNoCancel)
            If dlgResult = DialogResult.Yes Then

                ' Shows the wait form owned by this form. It is hidden again when a file check
                ' fails or after the server reply arrives.
                WaitForm.Instance("Saving", Me) = True

                Dim kraimgFiles As String = ""
                ' Joins the nine KRA document fields with | separators. Some parts are trimmed and
                ' some are not, so spaces around the untrimmed fields are kept. Empty fields still
                ' add their separator, so the string holds at least eight | characters.
                kraimgFiles = ctxtMainDocument.Text & "|" & ctxtFirstHolDocID.Text & "|" & ctxtFirstHolPageNo.Text & "|" & ctxtSecondHolDocID.Text.Trim & "|" & ctxtSecondHolPageNo.Text & "|" & ctxtThirdHolDocID.Text & "|" & ctxtThirdHolPageNo.Text.Trim & "|" & ctxtNonIndividualDocID.Text.Trim & "|" & ctxtNonIndividualPageNo.Text

                ' The name is the prefix, then the current time as day, month, four-digit year,
                ' hour and minute (12 digits), then the last two characters of Rnd()*10 as text,
                ' then .txt. For example, Rnd() = 0.7055475 gives 7.055475, whose last two
                ' characters are 75. Two saves in the same minute can differ only in those two
                ' characters.
                Dim strFileNamek As String = "CCM_KRAIMG" & Format(Now, "ddMMyyyyHHmm") & Strings.Right((Rnd() * 10), 2) & ".txt"
                ' A leading backslash is added because the name is joined straight onto
                ' ApplicationPath with no separator of its own.
                Dim strIMGFile1 As String = "\" & strFileNamek
                ' The grid file is named the same way but from a separate Rnd call, so its suffix
                ' usually differs from the KRA file's.
                Dim strFileName As String = "CCM_Dtls" & Format(Now, "ddMMyyyyHHmm") & Strings.Right((Rnd() * 10), 2) & ".txt"
                Dim strFileToImport As String = "\" & strFileName
                Dim sw As System.IO.StreamWriter
                Dim Msg As String
                ' Despite its variable name, this first file is filled from dtbData, not from
                ' kraimgFiles. False overwrites any existing file of the same name, and the
                ' platform's default encoding is used.
                sw = New System.IO.StreamWriter(ApplicationPath & strIMGFile1, False, Encoding.Default)
                ' Each data row becomes a block of lines, one per column in column order.
                ' WriteLine adds one more line break after the block, which leaves a blank line
                ' between rows. With zero rows only the EOF marker is written.
                For i = 0 To dtbData.Rows.Count - 1
                    Msg = ""
                    For t = 0 To dtbData.Columns.Count - 1
                        ' Each value is trimmed and loses any exact CR LF pair, so it cannot span
                        ' two lines. A lone CR or LF is not removed.
                        Msg = Msg & dtbData.Rows(i)(t).ToString.Trim.Replace(vbCrLf, "") & vbCrLf
                    Next
                    sw.WriteLine(Msg)
                    Msg = ""
                Next i
                ' The EOF line comes after the trailing blank line of the last row.
                sw.WriteLine("EOF")
                sw.Close()
                Msg = ""

                ' The second file lists the grVwldfirm rows in the view's row order, each as
                ' seventeen lines in fixed order followed by a blank line, then EOF. The Finally
                ' closes this writer even when reading a cell throws.
                sw = New System.IO.StreamWriter(ApplicationPath & strFileToImport, False, Encoding.Default)
                Try
                For i = 0 To grVwldfirm.RowCount - 1
                    Msg = grVwldfirm.GetRowCellValue(i, "DPID") & vbCrLf
                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "InBoundDelivery") & vbCrLf
                    ' Flag columns are written as 0 when the cell equals 0 and as 1 for any other
                    ' value, so 2 or -1 both become 1. The comparison is late-bound on the cell's
                    ' object value.
                    Msg = Msg & IIf(grVwldfirm.GetRowCellValue(i, "DeliveryMarginAllow") = 0, "0", "1") & vbCrLf
                    Msg = Msg & IIf(grVwldfirm.GetRowCellValue(i, "SuspenseAllow") = 0, "0", "1") & vbCrLf

                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "ContactName") & vbCrLf
                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "ContactNumber") & vbCrLf
                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "ContactEmail") & vbCrLf
                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "Address1") & vbCrLf
                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "Address2") & vbCrLf
                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "Address3") & vbCrLf
                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "Address4") & vbCrLf
                    ' Values are appended through implicit string conversion, so a date cell such
                    ' as ExpiryDate is written in the current culture's format.
                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "ExpiryDate") & vbCrLf
                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "CityHistory") & vbCrLf
                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "CityStatus") & vbCrLf
                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "Pincode") & vbCrLf
                    Msg = Msg & grVwldfirm.GetRowCellValue(i, "Country") & vbCrLf

                    Msg = Msg & IIf(grVwldfirm.GetRowCellValue(i, "ApproveUsingDummy") = 0, "0", "1") & vbCrLf

                    sw.WriteLine(Msg)
                Next i

                sw.WriteLine("EOF")
                Finally
                sw.Close()
                End Try

                ' An empty lookup gives an empty export path. Otherwise its EditValue is converted
                ' to text implicitly.
                If IsNothing(lejvimportac.EditValue) Then
                    strexportpath = ""
                Else
                    strexportpath = lejvimportac.EditValue
                End If
                ' The credit-pool flag is 1 only when arrParameters(16) equals POOLED and
                ' cchkbrokslabcheckermaker is checked. Every other combination sends 0.
                If arrParameters(16) = "POOLED" Then
                    strCreditPool = IIf(cchkbrokslabcheckermaker.CheckState = CheckState.Checked, "1", "0")
                Else
                    strCreditPool = "0"
                End If

                ' These values are assigned before the files are checked and before the server
                ' replies. They therefore hold the new entries even when the save stops later or
                ' the server rejects it.
                strFTPHostName = ctxthostname.Text.Trim
                strFTPUserID = ctxtftpuserid.Text.Trim
                strFTPUserPassword = ctxtftpuserpassword.Text.Trim
                strDocFTPHostName = ctxtDocHostName.Text.Trim
                strDocFTPUserID = ctxtDocFTPUserID.Text.Trim
                strDocFTPUserPassword = ctxtDocFTPUserPassword.Text.Trim


                ' CheckFile receives the folder and bare name of each file just written. A False
                ' result hides the wait form and ends the save before anything is logged or sent.
                If Not CheckFile(ApplicationPath, strFileNamek) Then
                    WaitForm.Instance("Saved", Nothing) = False
                    Exit Sub
                End If
                If Not CheckFile(ApplicationPath, strFileName) Then
                    WaitForm.Instance("Saved", Nothing) = False
                    Exit Sub
                End If

                ' Each setting is logged as its own Info line, in largely the same order as the
                ' list built below; the list starts with three entries the log lacks. The main,
                ' document, branch-document and DP status passwords and the mobile key are logged
                ' as eight asterisks when filled and as an empty line when blank.
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkGetLdClientCode.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(ChkThirdPartySoftware.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(ChkThirdPartyDPCDSLSoftware.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(ChkDirectCDSL.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(ChkCDSLBackOffice.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkThirdPartyNSDLSoftware.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkDirecttoNSDL.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkNSDLBackOffice.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(nchkFrankingVerify.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(nchkCompanySpecific.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtCDSLBSEDPID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtcdslBSEBENID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtCDSLNSEDPID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtCDSLNSEBENID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtNSDLBSEDPID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtNSDLBENID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtNSDLNSEDPID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtNSDLNSEBENID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtSeriesCode.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtCDSLNSEFDPID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtCDSLNSEFBENID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtNSDLNSEFDPID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtNSDLNSEFBENID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(nchkAllowAll.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(nchkPartnerShipetc.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(nChkPankChecking.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtDefaultFirm.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(nchkAssignDummySetting.Checked = False, "0", "1"))
                ' Only the From year is logged here. The list sent below carries the range as From
                ' year, " to ", To year.
                Logger.WriteLog(LogCategory.Info, "" & ntxtFromYear.Text.ToString.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(nChkMultiFirm.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(cChkMarginacbyterminalcode.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtmarginalacprefixsuffix.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(cChkignoredpupdationforMF.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & strexportpath)
                ' Val reads the leading number of the text, so "15min" gives 15 and an empty box
                ' gives 0. The result is logged and sent as text.
                Logger.WriteLog(LogCategory.Info, "" & CStr(Val(ntxtidletime.Text)))
                ' Two fixed 0 entries hold their places in the sequence. The list below sends the
                ' same two zeros.
                Logger.WriteLog(LogCategory.Info, "0")
                Logger.WriteLog(LogCategory.Info, "0")
                Logger.WriteLog(LogCategory.Info, "" & IIf(cchkPancheckinginldforucc.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtautoupdatepath.Text)
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkcliententrythruinward.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & ctxthostname.Text)
                Logger.WriteLog(LogCategory.Info, "" & ctxtftpuserid.Text)
                Logger.WriteLog(LogCategory.Info, "" & IIf(ctxtftpuserpassword.Text = "", "", "********"))
                Logger.WriteLog(LogCategory.Info, "" & CStr(Val(ntxtportnumber.Text)))
                Logger.WriteLog(LogCategory.Info, "" & ctxtcdslposcode.Text)
                Logger.WriteLog(LogCategory.Info, "" & ctxtnsdlposcode.Text)
                Logger.WriteLog(LogCategory.Info, "" & lePDFPassword.EditValue)
                Logger.WriteLog(LogCategory.Info, "" & CStr(Val(ntxtLDExcldDigits.Text.ToString.Trim)))
                Logger.WriteLog(LogCategory.Info, "" & rgpKraPosCode.SelectedIndex)
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkDisplayJVTab.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkReconfirmMobileEmail.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkMobileMandatory.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkEmailMandatory.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & strFileNamek)
                Logger.WriteLog(LogCategory.Info, "" & ctxtpanchecking.Text)
                Logger.WriteLog(LogCategory.Info, "" & strCreditPool)
                Logger.WriteLog(LogCategory.Info, "" & strFileName)
                Logger.WriteLog(LogCategory.Info, "" & strParameterValue)
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkReflectCommonBranch.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkReflectBranchFamilyinMF.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & SecurityDisclaimer.GetHtmlText())
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkusergrpsecurity.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkPswAlphanum.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkpswUpperLower.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkPswSpecialChar.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & cTxtDotExCompCode.Text)
                Logger.WriteLog(LogCategory.Info, "" & IIf(ChkTransAfterKra.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkLDAPAuth.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtLDAPPath.Text)
                Logger.WriteLog(LogCategory.Info, "" & ctxtLDAPDomain.Text)
                Logger.WriteLog(LogCategory.Info, "" & cTxtReligHostName.Text)
                Logger.WriteLog(LogCategory.Info, "" & cTxtreligLoginUserID.Text)
                ' This password is encrypted with CryptingEngine only when its trimmed text is
                ' non-empty. A blank field therefore produces an empty entry rather than an
                ' encrypted empty string.
                Logger.WriteLog(LogCategory.Info, "" & IIf(cTxtReligLoginPass.Text.Trim = "", "", CryptingEngine.Encrypt(cTxtReligLoginPass.Text.Trim)))
                ' A blank port is written as 0. Otherwise the raw text goes through with no Val
                ' conversion, unlike the other port fields.
                Logger.WriteLog(LogCategory.Info, "" & IIf(ntxtReligPortNumber.Text = "", 0, ntxtReligPortNumber.Text))
                Logger.WriteLog(LogCategory.Info, "" & IIf(ChkValidateEmailMobile.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtcommcompanycode.Text)
                Logger.WriteLog(LogCategory.Info, "" & IIf(ChkErrorMail.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkkranonmandatory.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkEnableFatca.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkEncryptCDSLFile.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkDummyMandatory.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkKraDocExport.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & kraimgFiles)
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkDocFTPServerFlag.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtDocHostName.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtDocFTPUserID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(ctxtDocFTPUserPassword.Text.Trim = "", "", "********"))
                Logger.WriteLog(LogCategory.Info, "" & CStr(Val(ntxtDocPortNumber.Text)))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkmodverifyfromccm.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtmodifyverifyuserid.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkboexportstaticuser.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtboexpstaticuserid.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkCentralKYCReg.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtFICode.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtRegionCode.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtBranchCode.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtIPVOrgCode.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtckycuploademp.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkAppVersionCheck.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtBranchDocHostName.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtBranchDocFTPUserID.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(ctxtBranchDocFTPUserPWD.Text.Trim = "", "", "********"))
                Logger.WriteLog(LogCategory.Info, "" & CStr(Val(ntxtBranchDocPortNumber.Text)))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkExpUploadedCKYCsign.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & leSubBrokSetting.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkUIDmandatory.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkUsePassive.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkKeepAlive.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkMailMergeDigital.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkDpStatusCheck.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtDpStatusURL.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & ctxtDpStatusUser.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(ctxtDpStatusPwd.Text.Trim = "", "", "********"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkucccheck.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkemaildomaincheck.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtserviceurl.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkautoemail.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkautosms.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkemailverifyflag.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkmobileverifyflag.CheckState = CheckState.Checked, "1", "0"))
                Logger.WriteLog(LogCategory.Info, "" & IIf(ctxtmobileverifykey.Text.Trim = "", "", "********"))
                Logger.WriteLog(LogCategory.Info, "" & ctxtbrokcancelldays.Text.Trim)
                Logger.WriteLog(LogCategory.Info, "" & IIf(ctxtemailverifyremindtime.Text = "", 0, ctxtemailverifyremindtime.Text))
                Logger.WriteLog(LogCategory.Info, "" & Trim(txtURNNumber.Text))
                Logger.WriteLog(LogCategory.Info, "" & Trim(txtFatcaitdrein.Text))
                Logger.WriteLog(LogCategory.Info, "" & Trim(txtSponsorBankCode.Text))
                Logger.WriteLog(LogCategory.Info, "" & Trim(txtPanVerfiyUrl.Text))
                Logger.WriteLog(LogCategory.Info, "" & Trim(txtCerSerialNo.Text))
                Logger.WriteLog(LogCategory.Info, "" & Trim(txtUserId.Text))
                ' txtPassword is encrypted even when empty, using the untrimmed text. Trim is
                ' applied to the encrypted result, not to the input.
                Logger.WriteLog(LogCategory.Info, "" & Trim(CryptingEngine.Encrypt(txtPassword.Text)))
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkNSDLPanVerify.Checked = False, "0", "1"))
                Logger.WriteLog(LogCategory.Info, "" & txtPanAPIVersion.Text)
                ' Only the first character of the PAN restriction combo text is kept. An empty
                ' text makes Substring throw, which sends the save to the Catch block after the
                ' files are written and the wait form is shown.
                Logger.WriteLog(LogCategory.Info, "" & cmbPANRestrict.Text.Substring(0, 1))
                Logger.WriteLog(LogCategory.Info, "" & chkcboPANRestrictStatus.EditValue)
                Logger.WriteLog(LogCategory.Info, "" & IIf(chkAutoScheduler.CheckState = CheckState.Checked, "1", "0"))

                Logger.WriteLog(LogCategory.Info, "" & IIf(chkTabbedFormView.CheckState = CheckState.Checked, "1", "0"))

                Logger.WriteLog(LogCategory.Info, "" & IIf(chkTabbedFormView.CheckState = CheckState.Checked, "1", "0"))

                ' s receives the server's reply text, and h is the header passed to SendCommand
                ' along with the list.
                Dim s As String = String.Empty
                Dim h As String = Chr(27) & Chr(22) & Chr(6)
                ' hr holds the request as plain strings in a fixed order with no keys, so each
                ' value's position is the only thing that identifies it. Adding, removing or
                ' moving an Add shifts every later entry.
                Dim hr As ArrayList = New ArrayList
                ' strAction is already Edit here, because any other value returned at the
                ' edit-mode check. Setting it again makes the second entry Edit.
                strAction = "Edit"
                hr.Add("35")
                ' The leading empty string in each Add turns Nothing or numeric values into text.
                ' A null EditValue, such as an empty lePDFPassword, becomes an empty entry.
                hr.Add("" & strAction)
                hr.Add("" & IIf(nckAutoGenerateCode.Checked, "1", "0"))
                hr.Add("" & IIf(chkGetLdClientCode.Checked, "1", "0"))
                hr.Add("" & IIf(ChkThirdPartySoftware.Checked, "1", "0"))
                hr.Add("" & IIf(ChkThirdPartyDPCDSLSoftware.Checked, "1", "0"))
                hr.Add("" & IIf(ChkDirectCDSL.Checked, "1", "0"))
                hr.Add("" & IIf(ChkCDSLBackOffice.Checked, "1", "0"))
                hr.Add("" & IIf(chkThirdPartyNSDLSoftware.Checked, "1", "0"))
                hr.Add("" & IIf(chkDirecttoNSDL.Checked, "1", "0"))
                hr.Add("" & IIf(chkNSDLBackOffice.Checked, "1", "0"))
                hr.Add("" & IIf(nchkFrankingVerify.Checked, "1", "0"))
                hr.Add("" & IIf(nchkCompanySpecific.Checked, "1", "0"))
                hr.Add("" & ctxtCDSLBSEDPID.Text.Trim)
                hr.Add("" & ctxtcdslBSEBENID.Text.Trim)
                hr.Add("" & ctxtCDSLNSEDPID.Text.Trim)
                hr.Add("" & ctxtCDSLNSEBENID.Text.Trim)
                hr.Add("" & ctxtNSDLBSEDPID.Text.Trim)
                hr.Add("" & ctxtNSDLBENID.Text.Trim)
                hr.Add("" & ctxtNSDLNSEDPID.Text.Trim)
                hr.Add("" & ctxtNSDLNSEBENID.Text.Trim)
                hr.Add("" & ctxtSeriesCode.Text.Trim)
                hr.Add("" & ctxtCDSLNSEFDPID.Text.Trim)
                hr.Add("" & ctxtCDSLNSEFBENID.Text.Trim)
                hr.Add("" & ctxtNSDLNSEFDPID.Text.Trim)
                hr.Add("" & ctxtNSDLNSEFBENID.Text.Trim)
                hr.Add("" & IIf(nchkAllowAll.Checked, "1", "0"))
                hr.Add("" & IIf(nchkPartnerShipetc.Checked, "1", "0"))
                hr.Add("" & IIf(nChkPankChecking.Checked, "1", "0"))
                hr.Add("" & ctxtDefaultFirm.Text.Trim)
                hr.Add("" & IIf(nchkAssignDummySetting.Checked, "1", "0"))
                ' The year range is sent as one string: From year A and To year B give "A to B".
                ' With both boxes empty, Trim leaves just "to".
                hr.Add("" & Trim(ntxtFromYear.Text.ToString.Trim & " to " & ntxtToYear.Text.ToString.Trim))
                hr.Add("" & IIf(nChkMultiFirm.Checked, "1", "0"))
                hr.Add("" & IIf(cChkMarginacbyterminalcode.Checked, "1", "0"))
                hr.Add("" & ctxtmarginalacprefixsuffix.Text.Trim)
                hr.Add("" & IIf(cChkignoredpupdationforMF.Checked, "1", "0"))
                hr.Add("" & strexportpath)
                hr.Add("" & CStr(Val(ntxtidletime.Text)))
                hr.Add("0")
                hr.Add("0")
                hr.Add("" & IIf(cchkPancheckinginldforucc.Checked, "1", "0"))
                hr.Add("" & ctxtautoupdatepath.Text)
                hr.Add("" & IIf(chkcliententrythruinward.Checked, "1", "0"))
                hr.Add("" & ctxthostname.Text)
                hr.Add("" & ctxtftpuserid.Text)
                ' Where the log wrote asterisks, the list carries the actual text. The same holds
                ' for the document, branch-document and DP status passwords and the mobile key
                ' further down.
                hr.Add("" & ctxtftpuserpassword.Text)
                hr.Add("" & CStr(Val(ntxtportnumber.Text)))
                hr.Add("" & ctxtcdslposcode.Text)
                hr.Add("" & ctxtnsdlposcode.Text)
                hr.Add("" & lePDFPassword.EditValue)
                hr.Add("" & CStr(Val(ntxtLDExcldDigits.Text.ToString.Trim)))
                hr.Add("" & rgpKraPosCode.SelectedIndex)
                hr.Add("" & IIf(chkDisplayJVTab.Checked, "1", "0"))
                hr.Add("" & IIf(chkReconfirmMobileEmail.Checked, "1", "0"))
                hr.Add("" & IIf(chkMobileMandatory.Checked, "1", "0"))
                hr.Add("" & IIf(chkEmailMandatory.Checked, "1", "0"))
                ' Only the names of the two files written earlier are sent, not their contents.
                hr.Add("" & strFileNamek)
                hr.Add("" & ctxtpanchecking.Text)
                hr.Add("" & strCreditPool)
                hr.Add("" & strFileName)
                hr.Add("" & strParameterValue)
                hr.Add("" & IIf(chkReflectCommonBranch.Checked, "1", "0"))
                hr.Add("" & IIf(chkReflectBranchFamilyinMF.Checked, "1", "0"))
                hr.Add("" & SecurityDisclaimer.GetHtmlText())
                hr.Add("" & IIf(chkusergrpsecurity.Checked, "1", "0"))
                hr.Add("" & IIf(chkPswAlphanum.Checked, "1", "0"))
                hr.Add("" & IIf(chkpswUpperLower.Checked, "1", "0"))
                hr.Add("" & IIf(chkPswSpecialChar.Checked, "1", "0"))
                hr.Add("" & cTxtDotExCompCode.Text)
                hr.Add("" & IIf(ChkTransAfterKra.Checked, "1", "0"))
                hr.Add("" & IIf(chkLDAPAuth.Checked, "1", "0"))
                hr.Add("" & ctxtLDAPPath.Text)
                hr.Add("" & ctxtLDAPDomain.Text)
                hr.Add("" & cTxtReligHostName.Text)
                hr.Add("" & cTxtreligLoginUserID.Text)
                hr.Add("" & IIf(cTxtReligLoginPass.Text.Trim = "", "", CryptingEngine.Encrypt(cTxtReligLoginPass.Text.Trim)))
                hr.Add("" & IIf(ntxtReligPortNumber.Text = "", 0, ntxtReligPortNumber.Text))
                hr.Add("" & IIf(ChkValidateEmailMobile.Checked, "1", "0"))
                hr.Add("" & ctxtcommcompanycode.Text)
                hr.Add("" & IIf(ChkErrorMail.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkkranonmandatory.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkEnableFatca.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkEncryptCDSLFile.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkDummyMandatory.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkKraDocExport.CheckState = CheckState.Checked, "1", "0"))
                ' kraimgFiles carries the |-joined KRA document values built above.
                hr.Add("" & kraimgFiles)
                hr.Add("" & IIf(chkDocFTPServerFlag.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & ctxtDocHostName.Text.Trim)
                hr.Add("" & ctxtDocFTPUserID.Text.Trim)
                hr.Add("" & ctxtDocFTPUserPassword.Text.Trim)
                hr.Add("" & CStr(Val(ntxtDocPortNumber.Text)))
                hr.Add("" & IIf(chkmodverifyfromccm.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & ctxtmodifyverifyuserid.Text.Trim)
                hr.Add("" & IIf(chkboexportstaticuser.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & ctxtboexpstaticuserid.Text.Trim)
                hr.Add("" & IIf(chkCentralKYCReg.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & ctxtFICode.Text.Trim)
                hr.Add("" & ctxtRegionCode.Text.Trim)
                hr.Add("" & ctxtBranchCode.Text.Trim)
                hr.Add("" & ctxtIPVOrgCode.Text.Trim)
                hr.Add("" & ctxtckycuploademp.Text.Trim)
                hr.Add("" & IIf(chkAppVersionCheck.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & ctxtBranchDocHostName.Text.Trim)
                hr.Add("" & ctxtBranchDocFTPUserID.Text.Trim)
                hr.Add("" & ctxtBranchDocFTPUserPWD.Text.Trim)
                hr.Add("" & CStr(Val(ntxtBranchDocPortNumber.Text)))
                hr.Add("" & IIf(chkExpUploadedCKYCsign.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & leSubBrokSetting.Text.Trim)
                hr.Add("" & IIf(chkUIDmandatory.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkUsePassive.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkKeepAlive.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkMailMergeDigital.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkDpStatusCheck.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & ctxtDpStatusURL.Text.Trim)
                hr.Add("" & ctxtDpStatusUser.Text.Trim)
                hr.Add("" & ctxtDpStatusPwd.Text.Trim)
                hr.Add("" & IIf(chkucccheck.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkemaildomaincheck.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & ctxtserviceurl.Text.Trim)
                hr.Add("" & IIf(chkautoemail.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkautosms.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkemailverifyflag.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkmobileverifyflag.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & ctxtmobileverifykey.Text.Trim)
                hr.Add("" & ctxtbrokcancelldays.Text.Trim)
                hr.Add("" & IIf(ctxtemailverifyremindtime.Text = "", 0, ctxtemailverifyremindtime.Text))
                hr.Add("" & Trim(txtURNNumber.Text))
                hr.Add("" & Trim(txtFatcaitdrein.Text))
                hr.Add("" & Trim(txtSponsorBankCode.Text))
                hr.Add("" & Trim(txtPanVerfiyUrl.Text))
                hr.Add("" & Trim(txtCerSerialNo.Text))
                hr.Add("" & Trim(txtUserId.Text))
                hr.Add("" & Trim(CryptingEngine.Encrypt(txtPassword.Text)))
                hr.Add("" & IIf(chkNSDLPanVerify.Checked, "1", "0"))
                hr.Add("" & txtPanAPIVersion.Text)
                hr.Add("" & cmbPANRestrict.Text.Substring(0, 1))
                hr.Add("" & chkcboPANRestrictStatus.EditValue)
                hr.Add("" & IIf(chkAutoScheduler.CheckState = CheckState.Checked, "1", "0"))

                hr.Add("" & IIf(chkTabbedFormView.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkbankpennydrop.CheckState = CheckState.Checked, "1", "0"))
                hr.Add("" & IIf(chkwelcome.CheckState = CheckState.Checked, "1", "0"))

                ' SendCommand sends h and the list to strServerIP and strServerPort with
                ' strUserInfo(0). In both branches below, the first two characters of the reply
                ' are treated as a status, and the rest is shown to the user.
                s = clsServerComm.SendCommand(h, hr, strServerIP, strServerPort, strUserInfo(0), 1)
                ' The wait form is hidden before the reply is examined, so it closes on both
                ' outcomes.
                WaitForm.Instance("Saved", Nothing) = False
                ' A reply shorter than two characters makes Substring throw and ends in the Catch
                ' block.
                If s.Substring(0, 2) = "2B" Then
                    Dim dlgs As DialogResult
                    dlgs = XtraMessageBox.Show(s.Substring(2), "" & Text, MessageBoxButtons.OK)
                    ' After a successful save the form reloads through LoadCtrl and returns to
                    ' read-only. Controls are disabled, both grids are made non-editable, the
                    ' disclaimer editor is disabled, Edit is enabled and Save is disabled.
                    LoadCtrl()
                    LD_EnableChange(Me, False)
                    grVwLDBranches.OptionsBehavior.Editable = False
                    grVwldfirm.OptionsBehavior.Editable = False
                    SecurityDisclaimer.SecurityTextEdit.Enabled = False
                    cmdEdit.Enabled = True
                    cmdSave.Enabled = False
                    cmdExit.Enabled = True
                    ' nKraPosCode is read after LoadCtrl has run, so it reflects the radio group's
                    ' state at that point.
                    nKraPosCode = rgpKraPosCode.SelectedIndex
                    Me.grVwldfirm.HideFindPanel()
                    Me.grVwLDBranches.HideFindPanel()
                    ' Clearing strAction means another save needs Edit pressed again, since the
                    ' edit-mode check above rejects any other value.
                    strAction = ""

                Else
                    ' On any other prefix, the server's message is shown and the handler returns
                    ' with strAction still Edit and the controls untouched, so the user can
                    ' correct and save again. This path skips the audit entry at the end.
                    Dim dlgu As DialogResult
                    dlgu = XtraMessageBox.Show(s.Substring(2), "" & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            ElseIf dlgResult = DialogResult.No Then

                ' Answering No keeps editing: strAction stays Edit, the controls are re-enabled
                ' and the grids' find panels are shown. No files are written.
                strAction = "Edit"
                LD_EnableChange(Me, True)
                Me.grVwldfirm.ShowFindPanel()
                Me.grVwLDBranches.ShowFindPanel()

            ElseIf dlgResult = DialogResult.Cancel Then
                ' Cancel leaves edit mode without saving. strAction holds Undo while
                ' LD_EnableChange disables the controls, and is then cleared.
                strAction = "Undo"
                LD_EnableChange(Me, False)
                cmdEdit.Enabled = True
                cmdSave.Enabled = False
                cmdExit.Enabled = True
                strAction = ""
                Me.grVwldfirm.HideFindPanel()
                Me.grVwLDBranches.HideFindPanel()
            End If
            ' The save is audited after Yes with a "2B" reply, after No and after Cancel. Every
            ' earlier Exit Sub, the failed-reply branch and any exception skip it.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, clsSecurity.Menus.mn.mnucompparameter)

        Catch ex As Exception
            ' A stack trace containing Station.get gets a specific message asking the user to
            ' close other screens or log in again. All other exceptions go to CatchHandler with
            ' this form.
            If ex.StackTrace.IndexOf("Station.get") > 0 Then
                XtraMessageBox.Show("Kindly close the other screens Or log off and log in before saving the details.")
                Return
            End If
            CatchHandler(ex, Me)

        End Try
    End Sub

#End Region

#End Region
End Class
