' Validates the address-change form and then saves it when the save command fires. Most checks
' show a message, often move focus to the offending control, and exit, so the first rule that
' fails stops the save. Which groups of checks run depends on P_SBUTYPE. After the user confirms,
' savecode runs for the current RTAFormId and, when PAN-wise update is ticked, again for each
' selected PAN's record, with a wait form shown meanwhile. The bWait flag is shared with the Catch
' block, and Option Compare Text makes the = and <> string comparisons in this file ignore case.
Option Compare Text
Imports Renci.SshNet
Imports Renci.SshNet.Common
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports CCMService.Entity
Imports System.ServiceModel

Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils.Menu
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.XtraRichEdit.Import.OpenXml
Imports DevExpress.XtraCharts
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.DXErrorProvider.ErrorLink

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    Private Sub frmAddressChangeMaster_SaveClick() Handles Me.SaveClick
        Dim bWait As Boolean = False
        Try
            ' A blank income date skips this check. Otherwise the text is compared against today's
            ' date, and a later date stops the save with focus back on the field.
            If ddincomedate.Text.Trim <> "" Then
                If ddincomedate.Text > Date.Today Then
                    Dim str As DialogResult = XtraMessageBox.Show("Income Date Cannot be Greater Than Today")
                    ddincomedate.Focus()
                    Exit Sub
                End If
            End If

            ' The networth date follows the same rule: empty passes, and a date after today blocks
            ' the save.
            If ddpfhkranetworthdt.Text.Trim <> "" Then

                If ddpfhkranetworthdt.Text > Date.Today Then
                    Dim str As DialogResult = XtraMessageBox.Show("Networth Date Cannot be Greater Than Today")

                    ddpfhkranetworthdt.Focus()
                    Exit Sub
                End If
            End If

            ' Sets the CDSL permanent flag to "Y" when the trimmed first lines match; because of
            ' Option Compare Text, "12 MG ROAD" equals "12 mg road". The correspondence match is
            ' tested only when the permanent lines differ, so at most one flag is set here.
            If ctxtcdslpermanentaddr1.Text.Trim = ctxtGenpermline1.Text.Trim Then
                pcdslpermaddress = "Y"
            Else
                If ctxtcdslcorraddress1.Text.Trim = ctxtGencorreline1.Text.Trim Then
                    pcdslcorraddress = "Y"
                End If
            End If

            ' The four-value groups used below are exactly the values 1 to 7 with the 4 bit set
            ' (here), the 1 bit set (1, 3, 5, 7) or the 2 bit set (2, 3, 6, 7). For example,
            ' P_SBUTYPE = 6 runs the NSDL and CDSL checks but not the general ones.
            If P_SBUTYPE = 4 Or P_SBUTYPE = 5 Or P_SBUTYPE = 6 Or P_SBUTYPE = 7 Then
                If leNSDLAnnualIncome.Text.Trim = "" Then
                    Dim str As DialogResult
                    str = XtraMessageBox.Show("PLease Enter/Select the Annual Income...", "BRIMELIN Client Master - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            ' The NSDL first address line is matched the same way: against the general permanent
            ' line first, then against the correspondence line.
            If ctxtnsdladdress1.Text.Trim = ctxtGenpermline1.Text.Trim Then
                pnsdlpermaddress = "Y"
            Else
                If ctxtnsdladdress1.Text.Trim = ctxtGencorreline1.Text.Trim Then
                    pnsdlcorraddress = "Y"
                End If
            End If

            If P_SBUTYPE = 2 Or P_SBUTYPE = 3 Or P_SBUTYPE = 6 Or P_SBUTYPE = 7 Then
                ' Convert.ToString turns a Nothing selection into an empty string, so no selection
                ' is treated the same as a blank income.
                If Convert.ToString(leCDSLAnnualIncome.EditValue).Trim = "" Then
                    Dim str As DialogResult
                    str = XtraMessageBox.Show("PLease Enter/Select the Annual Income...", "BRIMELIN Client Master - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            Dim SSQL As String = ""

            If P_SBUTYPE = 1 Or P_SBUTYPE = 3 Or P_SBUTYPE = 5 Or P_SBUTYPE = 7 Then

                ' In the general group, an empty correspondence email is rejected only while the
                ' confirmation checkbox is ticked.
                If ctxtGencorreemail.Text.ToString.Trim = "" And chkldeconfirmation.Checked = True Then
                    XtraMessageBox.Show("Enter Correspondence Email ID", "BRIMELIN Client Master")
                    ctxtGencorreemail.Focus()
                    Exit Sub
                End If

                ' A second address line with no first line is rejected, for both the permanent and
                ' the correspondence address. A completely empty address passes.
                If ctxtGenpermline2.Text.ToString.Trim <> "" Then
                    If ctxtGenpermline1.Text.ToString.Trim = "" Then
                        Dim h As DialogResult
                        h = XtraMessageBox.Show("Enter Line 1 of Address", "BRIMELIN Client Master - " & Text, MessageBoxButtons.OK)
                        ctxtGenpermline1.Focus()
                        Exit Sub
                    End If
                End If
                If ctxtGencorreline2.Text.ToString.Trim <> "" Then
                    If ctxtGencorreline1.Text.ToString.Trim = "" Then
                        Dim h As DialogResult
                        h = XtraMessageBox.Show("Enter Line 1 of Correspondence Address", "BRIMELIN Client Master - " & Text, MessageBoxButtons.OK)
                        ctxtGencorreline1.Focus()
                        Exit Sub
                    End If
                End If
            End If

            If P_SBUTYPE = 2 Or P_SBUTYPE = 3 Or P_SBUTYPE = 6 Or P_SBUTYPE = 7 Then

                ' When checkBOID returns False the save simply stops, and no message is shown from
                ' this handler.
                If Not checkBOID(ctxtCdslBoId.Text.ToString.Trim) Then
                    Exit Sub
                End If

                If ctxtcdslforeignaddress2.Text.ToString.Trim <> "" Then
                    If ctxtcdslforeignaddress1.Text.ToString.Trim = "" Then
                        Dim f As DialogResult
                        f = XtraMessageBox.Show("Enter Line 1 of CDSL Foreign Address", "BRIMELIN Client Master - " & Text, MessageBoxButtons.OK)
                        ctxtcdslforeignaddress1.Focus()
                        Exit Sub
                    End If
                End If
            End If

            SSQL = ""
            ' Fetches the client code stored for this RTAFormId. Each GST number below is compared
            ' with it, and the messages treat it as the client's PAN.
            SSQL = "Select Clientcode from wms_BseClientCodeCreation where RTAFormId=" & RTAFormId & " "
            If GV_Parameters.CompCode = "ORACLE" Then
                ' For the ORACLE company code, a random Rnd value is appended as a trailing SQL
                ' line comment. This changes the query text on every call without changing what it
                ' selects. The text is logged, encrypted with CommonCryptoEngine.EncryptSql,
                ' logged again, and then handed to GetRecord.
                GV_Parameters.OraHashValue = Rnd()
                SSQL = SSQL & " --" & GV_Parameters.OraHashValue
                Logger.WriteLog(LogCategory.DetailedInfo, "ORA_HASH" & SSQL)
                SSQL = CommonCryptoEngine.EncryptSql(SSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.DetailedInfo, "ORA_HASH" & SSQL)
            End If

            Dim Clientcode As String = objDBL.GetRecord(SSQL, GV_Parameters.CompCode)
            Dim SRT As String
            If ctxtgstnumber.Text.Trim <> "" Then
                If Not checkgstno(ctxtgstnumber.Text.ToString.Trim) Then
                    XtraMessageBox.Show("Enter Proper GST No", "GST Number Check")
                    ctxtgstnumber.Focus()
                    Exit Sub
                End If
                ' In a GSTIN, the ten characters after the two-digit state code are the PAN. For
                ' example, "27ABCDE1234F1Z5".Substring(2, 10) gives "ABCDE1234F", which must equal
                ' Clientcode. The format check by checkgstno runs first.
                If ctxtgstnumber.Text.ToString.Substring(2, 10) <> Clientcode.ToString Then
                    Dim h As DialogResult
                    h = XtraMessageBox.Show("Please Check The GST Number..PAN Of GST Number And PAN Of Client Was Not Matching", "GST Number Check")
                    ctxtgstnumber.Focus()
                    Exit Sub
                End If
            End If

            ' The CDSL GST number gets the same format check, through checkCDSLgstno, and the same
            ' PAN match against Clientcode.
            If ctxtcdslGstNumber.Text.Trim <> "" Then
                If Not checkCDSLgstno(ctxtcdslGstNumber.Text.ToString.Trim) Then
                    Dim T11111 As DialogResult
                    T11111 = XtraMessageBox.Show("Enter Proper GST No", "GST Number Check")
                    ctxtcdslGstNumber.Focus()
                    Exit Sub
                End If
                If ctxtcdslGstNumber.Text.ToString.Substring(2, 10) <> Clientcode.ToString Then
                    Dim FGH As DialogResult
                    FGH = XtraMessageBox.Show("Please Check The GST Number..PAN Of GST Number And PAN Of Client Was Not Matching", "GST Number Check")
                    ctxtcdslGstNumber.Focus()
                    Exit Sub
                End If
            End If

            ' The NSDL GST number is checked the same way, through checkNSDLgstno.
            If ctxtnsdlGstNumber.Text.Trim <> "" Then
                If Not checkNSDLgstno(ctxtnsdlGstNumber.Text.ToString.Trim) Then
                    XtraMessageBox.Show("Enter Proper GST No", "GST Number Check")
                    ctxtnsdlGstNumber.Focus()
                    Exit Sub
                End If
                If ctxtnsdlGstNumber.Text.ToString.Substring(2, 10) <> Clientcode.ToString Then
                    Dim sure As DialogResult
                    sure = XtraMessageBox.Show("Please Check The GST Number..PAN Of GST Number And PAN Of Client Was Not Matching", "GST Number Check")
                    ctxtnsdlGstNumber.Focus()
                    Exit Sub
                End If
            End If

            If P_SBUTYPE = 1 Or P_SBUTYPE = 3 Or P_SBUTYPE = 5 Or P_SBUTYPE = 7 Then

                ' Without the family flag, any existing row with the same email, and then any with
                ' the same mobile, blocks the save outright. The query is built from the form id,
                ' mode 1, the field name and value, this record's identifiers, and an empty family
                ' value.
                If chkldFamilyFlag.Checked = False Then

                    SSQL = objDBT.getDuplicateEmailMobile(P_FormID, 1, "Email", ctxtGencorreemail.Text.ToString.Trim, Clientcode, ctxtclientcode.Text.Trim, Me.RTAFormId, "", GV_Parameters.CompCode)

                    Dim dtold As DataTable = GetDataTable(SSQL, GV_Parameters.CompCode)
                    If dtold.Rows.Count > 0 Then
                        Dim str As DialogResult
                        str = XtraMessageBox.Show("Client Having same Email Id - " & " ", "BRIMELIN Client Master - " & Text, MessageBoxButtons.OK)

                        Return
                    End If

                    SSQL = objDBT.getDuplicateEmailMobile(P_FormID, 1, "Mobile", ctxtGenMobileNo.Text.ToString.Trim, Clientcode, ctxtclientcode.Text.Trim, Me.RTAFormId, "", GV_Parameters.CompCode)

                    Dim dt2 As DataTable = GetDataTable(SSQL, GV_Parameters.CompCode)
                    If dt2.Rows.Count > 0 Then
                        XtraMessageBox.Show("Client Having same Mobile No - " & " ", "BRIMELIN Client Master - " & Text, MessageBoxButtons.OK)
                        Return

                    End If
                End If

                ' When the mobile is marked as a family mobile ("Y" or "Yes"), that value is
                ' passed into the query and only two or more matches trigger a warning. The
                ' warning names the first row's client code, frmdisplaygrid shows all matches, and
                ' answering No stops the save.
                If ctxtGenMobileNo.Text.Trim <> "" And (Convert.ToString(leldmobilefamily.EditValue).Trim = "Y" Or Convert.ToString(leldmobilefamily.EditValue).Trim = "Yes") Then

                    SSQL = objDBT.getDuplicateEmailMobile(P_FormID, 1, "Mobile", ctxtGenMobileNo.Text.ToString.Trim, Clientcode, ctxtclientcode.Text.Trim, Me.RTAFormId, leldmobilefamily.EditValue.Trim, GV_Parameters.CompCode)
                    Dim dt2 As DataTable = GetDataTable(SSQL, GV_Parameters.CompCode)
                    dt2.Dispose()
                    If dt2.Rows.Count >= 2 Then
                        Dim RST As DialogResult
                        RST = XtraMessageBox.Show("Client Having same Mobile No - " & dt2.Rows(0)("Clientcode").ToString.Trim, "BRIMELIN Client Change Master")
                        Dim frm As New frmdisplaygrid
                        frm.Text = "Duplicate-Client Details"
                        frm.grConClient.DataSource = dt2
                        frm.StartPosition = FormStartPosition.CenterParent
                        Dim dr As DialogResult = frm.ShowDialog(Me)
                        frm.Dispose()
                        If XtraMessageBox.Show("Do u want to still Modify???", "Changed Info - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            leldmobilefamily.Focus()
                            Return
                        End If
                    End If
                End If

                ' The email follows the same family rule: a "Y" or "Yes" value is passed to the
                ' query, two or more rows are shown in the grid, and answering No returns focus to
                ' the family-email selector.
                If ctxtGencorreemail.Text.Trim <> "" And (Convert.ToString(leldEmailFamily.EditValue).Trim = "Y" Or Convert.ToString(leldEmailFamily.EditValue).Trim = "Yes") Then
                    SSQL = objDBT.getDuplicateEmailMobile(P_FormID, 1, "Email", ctxtGencorreemail.Text.ToString.Trim, Clientcode, ctxtclientcode.Text.Trim, Me.RTAFormId, leldEmailFamily.EditValue.Trim, GV_Parameters.CompCode)
                    Dim dt3 As DataTable = GetDataTable(SSQL, GV_Parameters.CompCode)
                    If dt3.Rows.Count >= 2 Then
                        Dim RST As DialogResult
                        RST = XtraMessageBox.Show("Client Having same Email ID - " & dt3.Rows(0)("Clientcode").ToString.Trim, "BRIMELIN Client Change Master")

                        Dim frm As New frmdisplaygrid
                        frm.Text = "Duplicate- Client Details"
                        frm.grConClient.DataSource = dt3
                        frm.StartPosition = FormStartPosition.CenterParent
                        Dim dr As DialogResult = frm.ShowDialog(Me)
                        frm.Dispose()
                        If XtraMessageBox.Show("Do u want to still Modify???", "Changed Info - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            leldEmailFamily.Focus()
                            Return
                        End If
                    End If
                End If
            End If


            If P_SBUTYPE = 2 Or P_SBUTYPE = 3 Or P_SBUTYPE = 6 Or P_SBUTYPE = 7 Then

                ' The contact-detail rules apply only when the CDSL contact details box is ticked.
                If chkcdslContactDetails.Checked = True Then
                    ' The ISD code becomes required once any of the correspondence telephone,
                    ' mobile 2 or mobile 3 is filled.
                    If (ctxtcdslcorrtelephone.Text <> "" Or ctxtcdslmobile2.Text <> "" Or ctxtcdslmobile3.Text <> "") And ctxtcdslcorrisdcode.Text = "" Then
                        Dim CDS As DialogResult
                        CDS = XtraMessageBox.Show("ISD Code cannot be left blank", "BRIMELIN Client Master - " & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    ' When both the correspondence telephone and mobile 3 are blank, the smart
                    ' register indicator is unticked and the save stops. The user must press save
                    ' again.
                    If ctxtcdslcorrtelephone.Text = "" And ctxtcdslmobile3.Text = "" And chkSmartRegIndicator.Checked = True Then
                        Dim RS As DialogResult
                        RS = XtraMessageBox.Show("Smart Register Should Not Be 'Y'", "Warning!")
                        chkSmartRegIndicator.Checked = False
                        Exit Sub
                    End If
                End If

            End If

            ' Yes saves, No returns with the form unchanged, and Cancel clears the controls
            ' through refreshctrl without saving.
            SRT = XtraMessageBox.Show("Do you want to save this Record?", "BRIMELIN Client Master - " & Text, MessageBoxButtons.YesNoCancel)

            If SRT = Windows.Forms.DialogResult.Yes Then
                ' bWait records that the wait form is up, so the Catch block closes it only in
                ' that case.
                WaitForm.Instance("Please Wait", Me) = True
                bWait = True

                ' When savecode fails, the wait form is closed and the handler ends without a
                ' message of its own.
                If (savecode(RTAFormId, P_SBUTYPE)) = False Then
                    WaitForm.Instance("Done", Nothing) = False
                    Exit Sub
                End If
                Dim pan As String = String.Empty
                Dim dt11 As New DataTable
                Dim pwFormId As Integer = 0
                Dim pwSBUType As Integer = 0
                ' For a PAN-wise update, SelectedValues is split on commas. Each PAN is looked up
                ' with getgeneralinfo mode 2, and the first returned row's RTAFormId and SBUType
                ' are passed to savecode. PANs with no row are skipped, and the first failing save
                ' ends the loop, leaving the saves made before it in place.
                If chkPANwiseUpdate.Checked Then       'PAN Update
                    pan = Me.lePANClientDetails.SelectedValues
                    If pan.Trim <> "" Then
                        Dim arrPan() As String = Split(pan, ",", -1, CompareMethod.Text)
                        For Each f In arrPan

                            SSQL = objDBT.getgeneralinfo(P_FormID, 2, f, 0, GV_Parameters.CompCode)
                            dt11 = GetDataTable(SSQL, GV_Parameters.CompCode)
                            If dt11.Rows.Count > 0 Then
                                pwFormId = dt11.Rows(0)("RTAFormId")
                                pwSBUType = dt11.Rows(0)("SBUType")
                                If savecode(pwFormId, pwSBUType) = False Then
                                    WaitForm.Instance("Done", Nothing) = False
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                End If

                ' This is reached only after every save has succeeded, so the wait form closes and
                ' bWait is cleared before the success message.
                WaitForm.Instance("Done", Nothing) = False
                bWait = False
                Dim dr As DialogResult = XtraMessageBox.Show("Save Successfully", Text)

                ' Transmit is enabled by this handler only here, after a successful save and the
                ' control refresh.
                Call refreshctrl()
                cmdTransmit.Enabled = True


            ElseIf SRT = Windows.Forms.DialogResult.No Then
                Exit Sub
            ElseIf SRT = Windows.Forms.DialogResult.Cancel Then

                Call refreshctrl()

            End If


        Catch ex As Exception
            ' Any exception closes the wait form if it was shown, then goes to ErrorMsg with this
            ' form as owner.
            If bWait Then WaitForm.Instance("Done", Nothing) = False
            ErrorMsg(ex, Me)
        End Try

    End Sub

End Class
