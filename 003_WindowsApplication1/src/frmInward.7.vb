' Saves the inward or outward document currently entered on the form. SaveDocument first validates
' the fields for the active direction, using nInOutFlag 1 for inward and 2 for outward. For inward
' saves it also runs lookups through objInward, converting each returned query string into a
' DataTable to detect existing email, mobile, PAN, closure or account records. It then gathers
' rejection data from the grids and asks the user to confirm. On confirmation it builds an
' ArrayList of tag-prefixed values, passes it to Form1.Filldata and clsprojectcommon.getXMLValue,
' and reads the outcome from the returned text. It relies on form-level state (sCondition,
' strDocStatus, mbnew, bPendingMode, strVerifyStatus, strClosureType) set elsewhere, and writes
' strCurrentInwardNo or strCurrentOutwardNo after a successful save. Option Compare Text makes
' every string comparison and InStr call here case-insensitive, so "pending" matches "PENDING".
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Runs when the form raises SaveRequested. Each failed check shows a message, often focuses
    ''' the offending field, and returns before anything is saved. Grid editors are closed before
    ''' their values are read so that a cell still being edited is counted.
    ''' </summary>
    Private Sub SaveDocument() Handles Me.SaveRequested
        ' Reused to hold each query string returned by objInward before it is turned into a
        ' DataTable.
        Dim sOnlyCCMXML As String = ""
        ' For inward saves this collects "FormNo@first-ten-date-characters," for each document row
        ' flagged with Deleteflag "1". It stays empty for outward saves.
        Dim sRejection As String = ""
        ' Comma-terminated list of rejection codes whose Status is "1", taken from the inward or
        ' outward rejection grid.
        Dim sRejectionCode As String = ""
        ' Assigned only when the summary grid has rows. Otherwise it stays Nothing, which VB
        ' concatenation treats as an empty string in the StrDoctype entry.
        Dim sDisplaySeries As String
        ' Filled only in the CLIENT MODIFICATION branch, and sent as OnlyCCMRejection; otherwise
        ' it is empty.
        Dim strModificationType As String = String.Empty

        ' Reused for each lookup result; a lookup counts as a match whenever it returns at least
        ' one row.
        Dim dsResult As DataTable
        ' Passed to getdataaccording for the PAN lookup and left empty by this method.
        Dim strXML As String = String.Empty

        ' Any exception from the lookups, conversions or substring calls below is routed to
        ' Form1.HandleException, and the save is abandoned.
        Try
            'Saving Related Code
            grvwDetailSummary.CloseEditor()

            Dim blnValid As Boolean = grvwDetailSummary.ValidateEditor()
            ' Builds a comma-terminated list of the summary grid's formcode values; for example,
            ' rows "A1" and "B2" give "A1,B2,".
            If grvwDetailSummary.RowCount > 0 Then
                sDisplaySeries = ""
                For i As Integer = 0 To grvwDetailSummary.RowCount - 1
                    sDisplaySeries = sDisplaySeries & grvwDetailSummary.GetRowCellValue(i, "formcode").ToString().Trim & ","
                Next
            End If
            ' The courier editor is enabled for both directions before validation, so the FORM
            ' SERIES courier check can be answered.
            lecourieredit.Enabled = True
            ' Value 1 selects the inward controls (ctxtIn*, grvwDocDetail, grvwInRejection), and
            ' value 2 the outward ones; any other value skips validation entirely.
            If nInOutFlag = 1 Then
                ' This warning does not stop the save. It only informs the user when any of the
                ' AVP, ASM, RM or SM fields is blank.
                If Form1.rightsTitle(16) = "True" Then
                    If cTxtAVP.Text = "" Or cTxtASM.Text = "" Or ctxtInRM.Text = "" Or ctxtInSM.Text = "" Then
                        Dim sMsg As DialogResult = XtraMessageBox.Show("Still AVP / ASM hasn't verified", "")
                    End If
                End If
                ' Set to 1 as soon as any document row carries Deleteflag 1, meaning at least one
                ' document is marked.
                Dim intcount As Integer = 0

                grvwDocDetail.CloseEditor()

                If grvwDocDetail.RowCount > 0 Then
                    For i As Integer = 0 To grvwDocDetail.RowCount - 1
                        If grvwDocDetail.GetRowCellValue(i, "Deleteflag") = 1 Then
                            intcount = 1
                            Exit For
                        End If
                    Next
                    ' The at-least-one-document rule applies only when rightsTitle(16) is neither
                    ' "INWARD DOCUMENT" nor "Modification", and the type is not OTHERS or PAN
                    ' UPDATION. It is checked only when the document grid has rows.
                    If Form1.rightsTitle(16) <> "INWARD DOCUMENT" And Form1.rightsTitle(16) <> "Modification" Then
                        If intcount = 0 And leInDocumentType.Text <> "OTHERS" And leInDocumentType.Text <> "PAN UPDATION" Then
                            XtraMessageBox.Show("Still atleast one document required", "Message - " & Text)
                            Exit Sub
                        End If
                    End If

                End If
                ' A PENDING status text forces sCondition to PENDING. Otherwise sCondition becomes
                ' ACCEPT only for document type id 1 with strDocStatus ACCEPT; in every other case
                ' it keeps the value set before this method ran.
                If ctxtInstatus.Text = "PENDING" Then
                    sCondition = "PENDING"
                Else
                    If leInDocumentType.GetColumnValue("nDocTypeId").ToString().Trim = 1 Then
                        If strDocStatus = "ACCEPT" Then
                            sCondition = "ACCEPT"
                            ctxtInstatus.Text = "ACCEPT"
                        End If
                    End If
                End If

                ' "MR" is treated as a placeholder and blanked in each name field. A first name of
                ' "MR" therefore fails the client-name check further down.
                If ctxtInFirstName.Text.ToString().Trim() = "MR" Then
                    ctxtInFirstName.Text = ""
                End If
                If ctxtInMiddleName.Text.ToString().Trim() = "MR" Then
                    ctxtInMiddleName.Text = ""
                End If
                If ctxtInLastName.Text.ToString().Trim() = "MR" Then
                    ctxtInLastName.Text = ""
                End If
                ' Commits pending cell edits in the three inward grids before the rejection loops
                ' read them after Init.
                grvwDocDetail.CloseEditor()
                grvwInRejection.CloseEditor()
                grvwInwardDetails.CloseEditor()
                ' PAN UPDATION requires an account-specific code unless the account type value is
                ' 2 or 4.
                If leInAccountType.EditValue <> 2 AndAlso leInAccountType.EditValue <> 4 And leInDocumentType.Text.Trim = "PAN UPDATION" Then

                    If ctxtInAcSpecificCode.Text.ToString().Trim = "" Then
                        Dim smsg As DialogResult = XtraMessageBox.Show("Account number required", "Message - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtInAcSpecificCode.EnterMoveNextControl = False
                        ctxtInAcSpecificCode.Focus()
                        ctxtInAcSpecificCode.Enabled = True

                        Exit Sub
                    End If

                End If


                ' PAN UPDATION needs a mobile number of at least 10 characters after trimming and
                ' a non-empty email. For example, "98765" (5 characters) is rejected.
                If leInDocumentType.Text.ToString() = "PAN UPDATION" Then

                    If ctxtInMobileno.Text.ToString().Trim.Length < 10 Then
                        Dim sMsg As DialogResult = XtraMessageBox.Show("Valid Mobile No required", "Message - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.ctxtInMobileno.Focus()
                        Exit Sub

                    End If
                    If ctxtInEmailID.Text.ToString() = "" Then
                        Dim smsg As DialogResult = XtraMessageBox.Show("Email ID required", "Message - " & Text, MessageBoxButtons.OK)
                        ctxtInEmailID.EnterMoveNextControl = False
                        ctxtInEmailID.Focus()
                        Exit Sub

                    End If
                    ' Only the INWARD DOCUMENT role runs the duplicate checks. Mode 1 looks up the
                    ' email and mode 2 the mobile number; any matches are shown in a modal grid,
                    ' and answering No stops the save with focus on that field.
                    If Form1.rightsTitle(16) = "INWARD DOCUMENT" Then

                        ' The email is trimmed and upper-cased before lookup, together with the
                        ' PAN, client code and account type.
                        sOnlyCCMXML = objInward.getInwardEMAILMOBILE(Form1.clientip, 1, ctxtInEmailID.Text.Trim.ToUpper, ctxtInPAN.Text.Trim, ctxtInClientCode.Text.Trim, leInAccountType.EditValue.ToString, Form1.gsUserId)
                        dsResult = Form1.getDatatable(sOnlyCCMXML, Form1.gsUserId)
                        If dsResult.Rows.Count > 0 Then
                            XtraMessageBox.Show("Email Id already exist in records", "" & Text, MessageBoxButtons.OK)

                            Dim frmdisplaygrid As New frmdisplaygrid
                            frmdisplaygrid.Text = "Email ID Already Exist"
                            frmdisplaygrid.grConClient.DataSource = dsResult
                            frmdisplaygrid.StartPosition = FormStartPosition.CenterParent
                            Dim dr2 As DialogResult = frmdisplaygrid.ShowDialog(Me)

                            If XtraMessageBox.Show("Would you like to Continue inward ?", "Inward document" & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                                Dim blnFocused As Boolean = ctxtInEmailID.Focus()
                                Exit Sub
                            End If

                        End If
                        ' Cleared so that the mobile check below works on its own result only.
                        dsResult = Nothing

                        sOnlyCCMXML = objInward.getInwardEMAILMOBILE(Form1.clientip, 2, ctxtInMobileno.Text.Trim, ctxtInPAN.Text.Trim, ctxtInClientCode.Text.Trim, leInAccountType.EditValue.ToString, Form1.gsUserId)
                        dsResult = Form1.getDatatable(sOnlyCCMXML, Form1.gsUserId)

                        If dsResult.Rows.Count > 0 Then
                            Dim smsg As DialogResult = XtraMessageBox.Show("Mobile No Already Exist", "" & Text, MessageBoxButtons.OK)

                            Dim frmdisplaygrid As New frmdisplaygrid
                            frmdisplaygrid.Text = "Mobile No Already Exist"
                            frmdisplaygrid.grConClient.DataSource = dsResult
                            frmdisplaygrid.StartPosition = FormStartPosition.CenterParent
                            Dim dr2 As DialogResult = frmdisplaygrid.ShowDialog(Me)
                            If XtraMessageBox.Show("Would you like to Continue inward ?", "Inward document" & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                                Dim blnFocused As Boolean = ctxtInMobileno.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                ' A branch code is required for every inward save, whatever the document type or
                ' role.
                If ctxtInBranchCode.Text = "" Then
                    XtraMessageBox.Show("Branch Code Required", "Message - " & Text, MessageBoxButtons.OK)
                    ctxtInBranchCode.EnterMoveNextControl = False
                    Dim B As Boolean = ctxtInBranchCode.Focus()
                    Exit Sub
                End If


                ' The "MR" test repeats the blanking done above; either way, an empty first name
                ' stops the save.
                If ctxtInFirstName.Text.ToString().Trim() = "" Or ctxtInFirstName.Text.ToString.Trim = "MR" Then
                    XtraMessageBox.Show("Client Name Should Not Be Empty", "Message - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtInFirstName.EnterMoveNextControl = False
                    Dim B As Boolean = ctxtInFirstName.Focus()
                    Exit Sub
                End If

                ' For these two roles, PAN UPDATION also needs an inward mode, and every document
                ' type needs a PAN.
                If Form1.rightsTitle(16) = "INWARD DOCUMENT" Or Form1.rightsTitle(16) = "Modification" Then
                    If leInDocumentType.Text.ToString() = "PAN UPDATION" Then
                        If cmbInwardMode.Text = "" Then
                            Dim smsgg As DialogResult = XtraMessageBox.Show("Inward Mode Required", "")
                            Exit Sub
                        End If
                    End If
                    If ctxtInPAN.Text = "" Then
                        Dim smsg As DialogResult = XtraMessageBox.Show("PAN Required", "")
                        Exit Sub
                    End If
                End If
                ' CLIENT MODIFICATION documents get extra checks on the modification type and on
                ' previously confirmed closures.
                If leInDocumentType.Text.Trim = "CLIENT MODIFICATION" Then

                    'Check For Modification type
                    If Form1.rightsTitle(16) = "INWARD DOCUMENT" Or Form1.rightsTitle(16) = "Modification" Then
                        ' The modification type comes from the lookup's EditValue for these roles
                        ' and from the combo text for any other role.
                        strModificationType = lesslmodreqtype.EditValue
                    Else
                        strModificationType = ccboModificationType.Text
                    End If
                    If Form1.rightsTitle(16) = "INWARD DOCUMENT" Or Form1.rightsTitle(16) = "Modification" Then
                        Dim sOnlyAcSpecificFromINWARDCLiENTMODIFICATIONINCCM As String = ""
                        Dim objValidate As New clsValidate


                        ' Mode 1 query keyed on the account-specific code. GetRecord returns a
                        ' string, and an empty or null result is treated as "already updated" and
                        ' stops the save.
                        sOnlyAcSpecificFromINWARDCLiENTMODIFICATIONINCCM = objInward.getInward(Form1.clientip, 1, ctxtInAcSpecificCode.Text.Trim, "", "", "", Form1.gsUserId)
                        Dim sValue As String = objValidate.GetRecord(sOnlyAcSpecificFromINWARDCLiENTMODIFICATIONINCCM, Form1.gsUserId)
                        If String.IsNullOrEmpty(sValue) Then
                            XtraMessageBox.Show("Account specific Already Updated", "Inward document")
                            Exit Sub
                        End If
                        ' bPendingMode lets a pending entry be saved without a modification type.
                        If Not bPendingMode Then
                            ' Outside pending mode, a modification type must be chosen.
                            If Trim(strModificationType) = "" Then
                                Dim sMsg As DialogResult = XtraMessageBox.Show("Modificationtype Required", "Inward document")

                                Exit Sub
                            End If
                        End If
                        ' Nominee changes are refused here once strVerifyStatus is ACCEPT. InStr
                        ' returns 0 when "Nominee" is absent, and under Option Compare Text it
                        ' also matches "nominee".
                        If strVerifyStatus = "ACCEPT" And InStr(strModificationType, "Nominee") <> 0 Then
                            XtraMessageBox.Show("Modify Nominee Capture in Client Info Modification", "Inward document")
                            Exit Sub

                        End If
                        ' A modification type containing "Closure" is allowed only when
                        ' strClosureType is CLOSURE or DP CHANGE.
                        If strClosureType <> "CLOSURE" And strClosureType <> "DP CHANGE" Then
                            If InStr(strModificationType, "Closure") <> 0 Then
                                XtraMessageBox.Show("Modify ClosureSelectionCriteria" & strClosureType & "do not this Change ", "Inward document")
                                Exit Sub

                            End If
                        End If

                    End If
                    'End of Modification type
                    sOnlyCCMXML = ""
                    ' For accepted documents the modification type is re-read from the lookup, and
                    ' two closure queries (modes 2 and 3) run. A non-empty cComments in the first
                    ' row of either result stops the save and shows that comment.
                    If (Form1.rightsTitle(16) = "INWARD DOCUMENT" Or Form1.rightsTitle(16) = "Modification") And strDocStatus = "ACCEPT" Then
                        strModificationType = lesslmodreqtype.EditValue
                        Dim sImportedAcSpecificCode As String = ""
                        ' A blank modification type skips both closure queries.
                        If Trim(strModificationType) <> "" Then
                            sOnlyCCMXML = objInward.getInward(Form1.clientip, 2, strModificationType, "", ctxtInAcSpecificCode.Text.Trim, "", Form1.gsUserId)
                            Dim dtClosure As DataTable = Form1.getDatatable(sOnlyCCMXML, Form1.gsUserId)

                            If dtClosure IsNot Nothing Then
                                If dtClosure.Rows.Count > 0 Then
                                    If dtClosure.Rows(0)("cComments").ToString.Trim <> "" Then
                                        Dim sMsg As DialogResult = XtraMessageBox.Show("Closure Already Confirmed (" & dtClosure.Rows(0)("cComments").ToString & ")", "Message - " & Text, MessageBoxButtons.OK)
                                        Exit Sub
                                    End If
                                End If
                            End If
                            ' A fresh table replaces the first result before the mode 3 query
                            ' reloads dtClosure.
                            dtClosure = New DataTable
                            sOnlyCCMXML = objInward.getInward(Form1.clientip, 3, strModificationType, "", ctxtInAcSpecificCode.Text.Trim, "", Form1.gsUserId)
                            dtClosure = Form1.getDatatable(sOnlyCCMXML, Form1.gsUserId)

                            If dtClosure IsNot Nothing Then
                                If dtClosure.Rows.Count > 0 Then
                                    If dtClosure.Rows(0)("cComments").ToString.Trim <> "" Then
                                        ' The mode 3 message also names the first row's FHolder1
                                        ' and CommentsGroupName values.
                                        Dim sMsg As DialogResult = XtraMessageBox.Show("Closure Already Confirmed (" & dtClosure.Rows(0)("cComments").ToString & ") For (" & dtClosure.Rows(0)("FHolder1").ToString.Trim & ")" & dtClosure.Rows(0)("CommentsGroupName").ToString.Trim, "Message - " & Text, MessageBoxButtons.OK)
                                        Exit Sub
                                    End If

                                End If

                            End If

                        End If

                    End If
                End If

                ' The INWARD DOCUMENT role runs two more lookups. The mode 4 account check only
                ' warns and moves focus, while the mode 5 PAN check blocks the save.
                If Form1.rightsTitle(16) = "INWARD DOCUMENT" Then

                    ' A match here shows a message, but the method continues to the PAN check.
                    sOnlyCCMXML = objInward.getInward(Form1.clientip, 4, "", "", ctxtInAcSpecificCode.Text.Trim, "", Form1.gsUserId)
                    dsResult = Form1.getDatatable(sOnlyCCMXML, Form1.gsUserId)

                    If dsResult IsNot Nothing Then
                        If dsResult.Rows.Count > 0 Then
                            XtraMessageBox.Show("Account specific already updated")
                            Dim blnFocused As Boolean = ctxtInAcSpecificCode.Focus()
                        End If
                    End If

                    sOnlyCCMXML = objInward.getInward(Form1.clientip, 5, "", ctxtInPAN.Text, "", "", Form1.gsUserId)
                    ' The PAN lookup goes through clsprojectcommon.getdataaccording rather than
                    ' Form1.getDatatable, passing login, user name and the first company code.
                    dsResult = clsprojectcommon.getdataaccording(sOnlyCCMXML, Form1.gsLoginName, Form1.UserName, Form1.CompCode(0), strXML, Form1.gsUserId)

                    If dsResult IsNot Nothing Then
                        If dsResult.Rows.Count > 0 Then
                            sOnlyCCMXML = ""
                            sOnlyCCMXML = ""
                            Dim msg1 As String = ""
                            Dim msg2 As String = ""
                            ' Lists every matching client code; for example, rows "C1" and "C2"
                            ' give "Pan already updated inC1,C2,".
                            For i As Integer = 0 To dsResult.Rows.Count - 1
                                msg2 = msg2 & dsResult.Rows(i)("ClientCode").ToString & ","
                            Next
                            Dim dr As DialogResult = XtraMessageBox.Show("Pan already updated in" & msg2, "Inward document")
                            Dim blnFocused As Boolean = ctxtInPAN.Focus()
                            Exit Sub
                        End If
                    End If
                End If

            ElseIf nInOutFlag = 2 Then
                ' Outward saves mirror the inward acceptance rule: document type id 1 plus
                ' strDocStatus ACCEPT sets sCondition to ACCEPT.
                If leOutDocumentType.GetColumnValue("nDocTypeId").ToString().Trim = 1 Then
                    If strDocStatus = "ACCEPT" Then
                        sCondition = "ACCEPT"
                        ctxtoutstatus.Text = "ACCEPT"
                    End If
                End If
                ' Commits pending edits in the two outward grids before they are read after Init.
                grvwRejectionDetail.CloseEditor()
                grvwOutwardDetails.CloseEditor()
                ' Unlike the inward branch, this is an ElseIf chain, so only the first outward
                ' name field holding "MR" is cleared in one pass.
                If ctxtOutFirstname.Text.ToString().Trim() = "MR" Then
                    ctxtOutFirstname.Text = ""
                ElseIf ctxtOutMiddleName.Text.ToString().Trim() = "MR" Then
                    ctxtOutMiddleName.Text = ""
                ElseIf ctxtOutLastName.Text.ToString().Trim() = "MR" Then
                    ctxtOutLastName.Text = ""
                End If
                ' Focus moves to the form code field before any outward check runs.
                Dim blnFormcodeFocused As Boolean = ctxtOutFormcode.Focus()
                ' Non-series outward documents require a form code, branch code, first name and
                ' email, in that order.
                If leOutDocumentType.Text.ToString().Trim() <> "FORM SERIES" Then
                    If ctxtOutFormcode.Text.ToString().Trim() = "" Then
                        Dim sMsg As DialogResult = XtraMessageBox.Show("Account number required", "Message - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Dim blnFocused As Boolean = ctxtOutFormcode.Focus()
                        Exit Sub
                    End If
                    If ctxtOutBranchCode.Text = "" Then
                        Dim sMsg As DialogResult = XtraMessageBox.Show("Branch Code Required", "Message - " & Text, MessageBoxButtons.OK)
                        Dim blnFocused As Boolean = ctxtOutBranchCode.Focus()
                        Exit Sub
                    End If
                    If ctxtOutFirstname.Text.ToString().Trim() = "" Or ctxtOutFirstname.Text.ToString().Trim() = "MR" Then
                        Dim sMsg As DialogResult = XtraMessageBox.Show("Client Name Should Not Be Empty", "Message - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Dim blnFocused As Boolean = ctxtOutFirstname.Focus()
                        Exit Sub
                    End If
                    If ctxtOutEmailID.Text.ToString() = "" Then
                        XtraMessageBox.Show("Email ID required", "Message - " & Text, MessageBoxButtons.OK)
                        Dim blnFocused As Boolean = ctxtOutEmailID.Focus()
                        Exit Sub
                    End If
                Else
                    ' FORM SERIES dispatches set sCondition to DISPATCH and show DISPATCHED. They
                    ' require a series number, both form number bounds and a courier.
                    sCondition = "DISPATCH"
                    ctxtoutstatus.Text = "DISPATCHED"
                    If ctxtSeriesNo.Text.ToString().Trim() = "" Then
                        Dim sMsg As DialogResult = XtraMessageBox.Show("Series No Required", "Message - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtSeriesNo.Focus()
                        Exit Sub
                    End If
                    If ntxtformnofrom.Text.ToString().Trim() = "" Or ntxtformnoTo.Text.ToString().Trim() = "" Then
                        Dim sMsg As DialogResult = XtraMessageBox.Show("Form No From and To Required", "Message - " & Text, MessageBoxButtons.OK)
                        Dim blnFocused As Boolean = ntxtformnofrom.Focus()
                        Exit Sub
                    End If
                    If lecourieredit.Text.ToString().Trim() = "" Then
                        XtraMessageBox.Show("Courier Name Required", "Message - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        lecourieredit.Focus()
                        Exit Sub
                    End If
                    ' After the checks pass, the series number becomes the form code, and the
                    ' client name, PAN and email are blanked so that the saved record carries only
                    ' the series.
                    ctxtOutFormcode.Text = ctxtSeriesNo.Text
                    ctxtOutFirstname.Text = ""
                    ctxtOutMiddleName.Text = ""
                    ctxtOutLastName.Text = ""
                    ctxtOutPAN.Text = ""
                    ctxtOutEmailID.Text = ""
                End If
            End If

            ' Runs only after every validation above has passed, and before the grids are read for
            ' rejection data.
            Init()

            If nInOutFlag = 1 Then
                If grvwDocDetail.RowCount > 0 Then
                    For i As Integer = 0 To grvwDocDetail.RowCount - 1
                        ' Rows are compared as trimmed text, so a cell holding the number 1 and
                        ' one holding "1" both qualify.
                        If ((grvwDocDetail.GetRowCellValue(i, "Deleteflag"))).ToString.Trim = "1" Then

                            sRejection = sRejection & ((grvwDocDetail.GetRowCellValue(i, "FormNo"))).ToString.Trim & "@"
                            If (grvwDocDetail.GetRowCellValue(i, "rejectiondate")).ToString.Trim <> "" Then
                                ' Substring(0, 10) keeps the first ten characters of the date
                                ' text. Text shorter than ten characters raises an exception that
                                ' goes to the Catch.
                                sRejection = sRejection & (grvwDocDetail.GetRowCellValue(i, "rejectiondate")).ToString.Substring(0, 10) & ","

                            Else
                                sRejection = sRejection & ","
                            End If
                        End If
                    Next
                End If
                ' Only rows whose Status reads "1" contribute their rejection code.
                If grvwInRejection.RowCount > 0 Then
                    For i As Integer = 0 To grvwInRejection.RowCount - 1
                        If (grvwInRejection.GetRowCellValue(i, "Status")).ToString.Trim = "1" Then
                            sRejectionCode = sRejectionCode & ((grvwInRejection.GetRowCellValue(i, "rejectioncode"))).ToString.Trim & ","
                        End If

                    Next

                End If
            Else
                ' For outward saves only rejection codes are gathered; sRejection stays empty.
                If nInOutFlag = 2 Then
                    If grvwRejectionDetail.RowCount > 0 Then
                        For i As Integer = 0 To grvwRejectionDetail.RowCount - 1
                            If (grvwRejectionDetail.GetRowCellValue(i, "Status")).ToString.Trim = "1" Then
                                sRejectionCode = sRejectionCode & ((grvwRejectionDetail.GetRowCellValue(i, "rejectioncode"))).ToString.Trim & ","
                            End If
                        Next
                    End If

                End If
            End If

            ' The suffix added to the confirmation prompt depends on whether strDocStatus is
            ' PENDING.
            Dim strNewdoc As String = ""
            If strDocStatus = "PENDING" Then
                strNewdoc = " Pending"
            Else
                strNewdoc = " as Verify"
            End If
            Dim sMsg1 As String


            ' Form1.ValidateFlagStatus receives the rights table and mbnew; a False result ends
            ' the method with no prompt.
            If Not Form1.ValidateFlagStatus(Form1.rightsdt, mbnew) Then Exit Sub
            ' The DialogResult is stored as its numeric text and compared below with 6 (Yes), 7
            ' (No) and 2 (Cancel).
            sMsg1 = XtraMessageBox.Show("Would You Like To Save as Distinct Doc No & New" & strNewdoc, "Message - " & Text, MessageBoxButtons.YesNoCancel)
            ' Each entry is an opening tag followed directly by its value, with no closing tag.
            ' The same list is passed to Form1.Filldata and then to getXMLValue.
            Dim strEditdata As New ArrayList()

            ' Yes saves, No returns and leaves the entries on screen, and Cancel clears the form
            ' without saving.
            If sMsg1 = 6 Then
                ' The wait form is shown while Filldata runs and hidden before getXMLValue is
                ' called.
                WaitForm.Instance("Inward document", Me) = True

                If nInOutFlag = 1 Then
                    If ctxtInMiddleName.Text.ToString().Trim() = "" Then
                        ctxtInMiddleName.Text = ""
                    End If
                    ' The value-less "<In>" marker is the first entry for both directions.
                    strEditdata.Add("<In>")
                    strEditdata.Add("<DocNo>" & strDocStatus)
                    ' Val turns the inward number text into a number; for example, "123abc"
                    ' becomes 123 and empty text becomes 0.
                    strEditdata.Add("<DocSeriesNo>" & Val(ntxtInwardNo.Text.ToString().Trim()))
                    ' The date is written as day/abbreviated month/year, with the month
                    ' abbreviation taken from the current culture.
                    strEditdata.Add("<DispatchDate>" & dtInwardDate.DateTime.ToString("dd/MMM/yyyy"))
                    strEditdata.Add("<ClientCode>" & ctxtInClientCode.Text)
                    strEditdata.Add("<ClientAcSpecific>" & ctxtInAcSpecificCode.Text.ToString.Trim)
                    strEditdata.Add("<FName>" & ctxtInFirstName.Text)
                    strEditdata.Add("<MName>" & ctxtInMiddleName.Text)
                    strEditdata.Add("<LName>" & ctxtInLastName.Text)
                    strEditdata.Add("<StrPANCard>" & ctxtInPAN.Text)
                    ' The maker is the logged-in user for these two roles; for any other role it
                    ' is the maker field's text.
                    If Form1.rightsTitle(16) = "INWARD DOCUMENT" Or Form1.rightsTitle(16) = "Modification" Then
                        strEditdata.Add("<BROKERTAGEMAKER>" & Form1.gsLoginName)
                    Else
                        strEditdata.Add("<BROKERTAGEMAKER>" & IIf(ctxtMaker.Text.Trim <> "", ctxtMaker.Text, ""))
                    End If
                    ' Account and document types are sent as the lookups' id columns, not their
                    ' display text.
                    strEditdata.Add("<InAccountType>" & leInAccountType.GetColumnValue("nAccountTypeId"))
                    strEditdata.Add("<InDocumentType>" & leInDocumentType.GetColumnValue("nDocTypeId"))
                    strEditdata.Add("<ILLBranch>" & ctxtInBranchCode.Text)
                    strEditdata.Add("<StrRM>" & ctxtInRM.Text.ToString())
                    strEditdata.Add("<StrSM>" & ctxtInSM.Text)
                    strEditdata.Add("<InwardStatus>" & sCondition)
                    strEditdata.Add("<StrRejection>" & mbnew)
                    strEditdata.Add("<StrOper>" & Form1.gsformName)
                    ' Source type is 0 when the tab at index 1 is selected and 1 otherwise.
                    If TabMain.SelectedTabPageIndex = 1 Then
                        strEditdata.Add("<StrSourceType>0")

                    Else
                        strEditdata.Add("<StrSourceType>1")
                    End If
                    strEditdata.Add("<ReceiveNumber>" & ctxtInresnumber.Text)
                    strEditdata.Add("<StrMobile>" & ctxtInMobileno.Text)
                    strEditdata.Add("<StrOffice>" & ctxtInOfficeno.Text)
                    strEditdata.Add("<StrEmail>" & ctxtInEmailID.Text)
                    strEditdata.Add("<StrRejectionNatureAll>" & sRejection)
                    strEditdata.Add("<StrRejectionnature>" & sRejectionCode)

                    ' DocSeriesNoR repeats the inward number only when at least one rejection code
                    ' was collected; otherwise it is 0.
                    If sRejectionCode <> "" Then
                        strEditdata.Add("<DocSeriesNoR>" & Val(ntxtInwardNo.Text))

                    Else
                        strEditdata.Add("<DocSeriesNoR>" & 0)

                    End If
                    ' These four tags are always sent with no value.
                    strEditdata.Add("<InXpaProcess>")
                    strEditdata.Add("<InXpaSeriesNo>")
                    strEditdata.Add("<InXpaTransactionId>")
                    strEditdata.Add("<InXpaUploadStatus>")

                    strEditdata.Add("<StrRemark>" & ctxtINRemark.Text.ToString.Trim)
                    strEditdata.Add("<Strchecker>" & ctxtChecker.Text)
                    strEditdata.Add("<ldregioncode>" & ctxtldregioncode.Text)
                    strEditdata.Add("<InwardMode>" & cmbInwardMode.Text)
                    strEditdata.Add("<CpyScheme>" & LeDpScheme.Text)
                    strEditdata.Add("<Tokenbypass>" & cmbTokenbypass.Text)
                    strEditdata.Add("<kraflag>" & cmbkraflag.Text)
                    strEditdata.Add("<CPSchemeText>" & gsletterselectdptype)
                    strEditdata.Add("<StrPOD>" & ctxtInPOD.Text.Trim)
                    ' Each check box is sent as "1" when checked and "0" otherwise.
                    strEditdata.Add("<Onhold>" & IIf(chkhold.Checked, "1", "0"))
                    strEditdata.Add("<telecaller>" & IIf(chkTelcaller.Checked, "1", "0"))
                    strEditdata.Add("<InAudit>" & IIf(ChkAuditor.Checked, "1", "0"))
                    strEditdata.Add("<StrTeleReMark>" & CmbteleRemarks.Text.ToString.Trim)
                    strEditdata.Add("<StrAuditorRemark>" & CmbAuditorRemarks.Text.ToString.Trim)
                    strEditdata.Add("<StrTeleRejection>" & cTxttelecallerRejection.Text.ToString.Trim)
                    strEditdata.Add("<StrAVP>" & cTxtAVP.Text.ToString.Trim)
                    strEditdata.Add("<StrASM>" & cTxtASM.Text.ToString.Trim)
                    strEditdata.Add("<StrOtherReason>" & ctxtOtherReason.Text.Trim)
                    ' An empty attempt count is sent as 0.
                    strEditdata.Add("<Attempt>" & IIf(cmbAttempt.Text.Trim = "", 0, cmbAttempt.Text.Trim))
                    strEditdata.Add("<StrDoctype>" & sDisplaySeries)
                    strEditdata.Add("<StrEqCommFormcode>" & ctxteqcommformcode.Text)
                    strEditdata.Add("<StrDematcode>" & ctxtdematcode.Text)
                    strEditdata.Add("<PhysicalDocReceived>" & IIf(chkPhysicalDocReceived.Checked, "1", "0"))
                    strEditdata.Add("<PhysicalDocVerified>" & IIf(chkPhysicalDocVerified.Checked, "1", "0"))
                    ' Carries the modification type, which is empty unless the CLIENT MODIFICATION
                    ' branch assigned it.
                    strEditdata.Add("<OnlyCCMRejection>" & strModificationType)
                    strEditdata.Add("<NRIflag>" & IIf(chkNRIflag.Checked, "1", "0"))
                    strEditdata.Add("<strDob>" & ddpinwarddob.Text)


                ElseIf nInOutFlag = 2 Then
                    If ctxtOutMiddleName.Text.ToString().Trim() = "" Then
                        ctxtOutMiddleName.Text = ""
                    End If

                    ' Outward entries reuse most inward tags but send OutDocumentType in place of
                    ' InDocumentType and add the form-series and courier tags. Several tags are
                    ' sent empty, and the list stops after Attempt.
                    strEditdata.Add("<In>")
                    strEditdata.Add("<DocNo>" & strDocStatus)
                    ' The outward series number comes from the strOutDocSeriesNo field, not from a
                    ' text box.
                    strEditdata.Add("<DocSeriesNo>" & Val(strOutDocSeriesNo))
                    strEditdata.Add("<DispatchDate>" & dtOutwardDate.DateTime.ToString("dd/MMM/yyyy"))
                    strEditdata.Add("<ClientCode>" & ctxtOutClientCode.Text)
                    strEditdata.Add("<ClientAcSpecific>" & ctxtOutFormcode.Text)
                    strEditdata.Add("<FName>" & ctxtOutFirstname.Text)
                    strEditdata.Add("<MName>" & ctxtOutMiddleName.Text)
                    strEditdata.Add("<LName>" & ctxtOutLastName.Text)
                    strEditdata.Add("<StrPANCard>" & ctxtOutPAN.Text)
                    strEditdata.Add("<BROKERTAGEMAKER>" & Form1.gsLoginName)
                    strEditdata.Add("<InAccountType>" & leOutAccountType.GetColumnValue("nAccountTypeId"))
                    strEditdata.Add("<OutDocumentType>" & leOutDocumentType.GetColumnValue("nDocTypeId"))
                    strEditdata.Add("<ILLBranch>" & ctxtOutBranchCode.Text)
                    strEditdata.Add("<StrRM>" & ctxtOutRM.Text.ToString())
                    strEditdata.Add("<StrSM>" & ctxtOutSM.Text)
                    strEditdata.Add("<InwardStatus>" & sCondition)
                    strEditdata.Add("<StrRejection>" & mbnew)
                    strEditdata.Add("<StrOper>" & Form1.gsformName)
                    If TabMain.SelectedTabPageIndex = 1 Then
                        strEditdata.Add("<StrSourceType>0")

                    Else
                        strEditdata.Add("<StrSourceType>1")
                    End If

                    strEditdata.Add("<ReceiveNumber>" & ctxtOutresnumber.Text)
                    strEditdata.Add("<StrMobile>" & ctxtOutMobileno.Text)
                    strEditdata.Add("<StrOffice>" & ctxtOutOfficeno.Text)
                    strEditdata.Add("<StrEmail>" & ctxtOutEmailID.Text)
                    strEditdata.Add("<StrRejectionNatureAll>" & sRejection)
                    strEditdata.Add("<StrRejectionnature>" & sRejectionCode)
                    ' Unlike the inward case, DocSeriesNoR is always taken from ctxtoutInNo,
                    ' whether or not rejection codes exist.
                    strEditdata.Add("<DocSeriesNoR>" & Val(ctxtoutInNo.Text))
                    strEditdata.Add("<formNoAll>" & ctxtSeriesNo.Text)
                    strEditdata.Add("<formNoFrom>" & ntxtformnofrom.Text)
                    strEditdata.Add("<formNoTo>" & ntxtformnoTo.Text)
                    ' The courier is sent as the lookup's EditValue key, not its displayed name.
                    strEditdata.Add("<CourierName>" & lecourieredit.EditValue)
                    strEditdata.Add("<StrRemark>")
                    strEditdata.Add("<Strchecker>")
                    strEditdata.Add("<ldregioncode>")
                    strEditdata.Add("<InwardMode>")
                    strEditdata.Add("<CpyScheme>")
                    strEditdata.Add("<Tokenbypass>")
                    strEditdata.Add("<kraflag>")
                    strEditdata.Add("<CPSchemeText>" & gsletterselectdptype)
                    strEditdata.Add("<StrPOD>" & ctxtoutPOD.Text.Trim)
                    strEditdata.Add("<Onhold>" & IIf(chkhold.Checked, "1", "0"))
                    strEditdata.Add("<telecaller>" & IIf(chkTelcaller.Checked, "1", "0"))
                    strEditdata.Add("<InAudit>" & IIf(ChkAuditor.Checked, "1", "0"))
                    strEditdata.Add("<StrTeleReMark>" & CmbteleRemarks.Text.ToString.Trim)
                    strEditdata.Add("<StrAuditorRemark>" & CmbAuditorRemarks.Text.ToString.Trim)
                    strEditdata.Add("<StrTeleRejection>" & cTxttelecallerRejection.Text.ToString.Trim)
                    strEditdata.Add("<StrAVP>" & cTxtAVP.Text.ToString.Trim)
                    strEditdata.Add("<StrASM>" & cTxtASM.Text.ToString.Trim)
                    strEditdata.Add("<StrOtherReason>" & ctxtOtherReason.Text.Trim)
                    strEditdata.Add("<Attempt>" & IIf(cmbAttempt.Text.Trim = "", 0, cmbAttempt.Text.Trim))

                End If
                ' Form1.Filldata receives the assembled list under the "FillEditData" key.
                Form1.Filldata("FillEditData", strEditdata)
                WaitForm.Instance("Inward document", Nothing) = False

                ' The result is read by prefix: if the first two characters are "ok", the rest of
                ' the text is the success message. For example, "okSaved" shows "Saved". A result
                ' shorter than two characters raises an exception that goes to the Catch.
                Dim XMLmin As String = clsprojectcommon.getXMLValue("Inward document", strEditdata, Form1.gsLoginName, Form1.UserName, Form1.CompCode(0), 1)
                Dim strmsgchk As String = XMLmin.Substring(0, 2)
                If strmsgchk <> "ok" Then
                    ' On failure the text from its eighth character onward is shown, and the
                    ' method returns before Clear, so the user's entries stay on screen.
                    XtraMessageBox.Show(XMLmin.Substring(7), "Message - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim msgss As DialogResult = XtraMessageBox.Show(XMLmin.Substring(2), "Message - " & Text, MessageBoxButtons.OK)

                    ' Records the number just saved: the inward number text, or strOutDocSeriesNo
                    ' for outward saves.
                    If nInOutFlag = 1 Then
                        strCurrentInwardNo = ""
                        strCurrentInwardNo = ntxtInwardNo.Text
                    Else
                        If nInOutFlag = 2 Then
                            strCurrentOutwardNo = ""
                            strCurrentOutwardNo = strOutDocSeriesNo
                        End If
                    End If

                    strEditdata.Clear()


                End If
                ' Reached only after a successful save, because the failure path has already
                ' returned.
                Clear()
            ElseIf sMsg1 = 7 Then
                Exit Sub
            ElseIf sMsg1 = 2 Then
                ' Cancel discards the entries without saving.
                Clear()

            End If

        Catch ex As Exception
            ' Any exception raised in the steps above is handed to Form1.HandleException together
            ' with this form.
            Form1.HandleException(ex, Me)
        End Try
    End Sub



End Class
