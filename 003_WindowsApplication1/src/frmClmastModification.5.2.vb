' Validates a client modification request on this form and, once every check that applies has
' passed, submits it and locks the detail panels. frmSubSave works as one top-to-bottom gate. It
' checks the option and scheme code, the role for the chosen option, that at least one request
' checkbox is ticked, a Yes/No/Cancel confirmation and the workflow status rows in
' tblclupdaterequest. After those come section checks, which run only for options outside the five
' review options. All of it reads shared form state: the detail user controls, the cached
' mo*datatable tables and CurrentFirmNumber, CurrentCommonClientNumber and CurrentTransNumber.
' Option Compare Text makes every string = and <> in the file case-insensitive, so option, flag
' and status tests ignore case.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs the checks in a fixed order and leaves with a message at the first one that fails, so
    ''' nothing after a failing check runs, GenerateFile and CallProcedure included. Later checks
    ''' rely on earlier ones having passed: the section checks only ever see a save the user
    ''' confirmed and whose request status allows editing. Any exception thrown by a lookup, a
    ''' conversion or an index goes to the Catch, which passes it to CatchOperations.
    ''' </summary>
    Private Sub frmSubSave()

        Try
            ' Every later branch depends on the option text, so an empty option stops the save
            ' here, before any query or role check runs.
            If leoption.Text = "" Then
                generalmodule.ZensatroShowMessage("Please select Option", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Exit Sub
            End If

            '*** Scheme code

            If lousrOtherDetails.ctxtSchemeCode.Text <> "" Then
                ' The scheme code is checked only when one is typed. The query compares the
                ' trimmed column with the trimmed input, doubles any single quotes and limits the
                ' match to the current firm. Zero rows means the code does not exist for this
                ' firm, and the user is sent back to the field.
                Dim DtSchemeCode As New DataTable
                Dim strSchemeCode As String = ""
                strSchemeCode = strSchemeCode & "  Select tblbrokscheme.cschemecode as ""Scheme Code""  from tblbrokscheme"
                strSchemeCode = strSchemeCode & " where trim(tblbrokscheme.cschemecode) ='" & lousrOtherDetails.ctxtSchemeCode.Text.Trim.Replace("'", "''") & "' and tblbrokscheme.cfirmnumber= '" & CurrentFirmNumber & "' "
                ' LD_DataTable runs this query with the global user id, password and the first
                ' gcDataString entry, while the later lookups go through GetDataTable.
                DtSchemeCode = LD_DataTable(strSchemeCode, gcUserId, gcUserPass, gcDataString(0), Nothing)
                If DtSchemeCode.Rows.Count = 0 Then
                    XtraMessageBox.Show("Invalid Scheme Code", "Client Status Modification")
                    lousrOtherDetails.ctxtSchemeCode.Focus()
                    Exit Sub
                End If
            End If


            '*** Check User rights For Punch, Verify, Update
            If leoption.Text = "Punch" Then
                ' Each option maps to one role name passed to Checkrole, and a False result ends
                ' the save with no further message from this method. Option text that is not in
                ' this chain gets no role check here.
                If Not Checkrole("clientpunch", "") Then
                    Exit Sub
                End If
            ElseIf leoption.Text = "Verified At Branch" Then
                If Not Checkrole("clientVerifiedAtBranch", "") Then
                    Exit Sub
                End If
            ElseIf leoption.Text = "Verified At H.O." Then
                If Not Checkrole("clientVerifiedHO", "") Then
                    Exit Sub
                End If
            ElseIf leoption.Text = "Update In LD" Then
                If Not Checkrole("clientUpdateLD", "") Then
                    Exit Sub
                End If
            ElseIf leoption.Text = "Rejection At H.O." Then
                If Not Checkrole("clientRejectionAtHO", "") Then
                    Exit Sub
                End If
            ElseIf leoption.Text = "Discard At H.O." Then
                If Not Checkrole("clientDiscardAtHO", "") Then
                    Exit Sub
                End If
            End If


            ' lcstrsql is one SQL buffer shared by every lookup below, and each use resets it
            ' before building its statement.
            Dim lcstrsql As String = ""

            '*** Check the Request
            Dim Checked As Boolean = False
            ' Looks only at direct children of PanelControl2 whose runtime type name is exactly
            ' DevExpress.XtraEditors.CheckEdit, so a derived checkbox type, or a checkbox nested
            ' in another container, is not counted. itm is an Object, so .checked is resolved by
            ' late binding. One ticked box is enough.
            For Each itm In Me.PanelControl2.Controls
                If itm.GetType().Fullname = "DevExpress.XtraEditors.CheckEdit" Then
                    If itm.checked = True Then
                        Checked = True
                    End If
                End If
            Next
            If Not Checked Then
                ZensatroShowMessage("Please select the request that you want to change", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Exit Sub
            End If

            '*** Save the data 
            Dim SaveConfirm As DialogResult = ZensatroShowMessage(" Do You Want To Save ?   ", Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, Nothing)
            ' Only No and Cancel stop the save; Yes, and any other result the message helper could
            ' return, go on. The confirmation comes before the status lookups below, so a save the
            ' user has confirmed can still be refused by them.
            If SaveConfirm = Windows.Forms.DialogResult.Yes Then
            ElseIf SaveConfirm = Windows.Forms.DialogResult.No Then
                Exit Sub
            ElseIf SaveConfirm = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If


            ' A Branch login with mCucat "I" may not choose Verified At Branch. gLoginType is
            ' trimmed after ToString, so spaces around it do not matter.
            If gLoginType.ToString.Trim = "Branch" And mCucat = "I" Then
                If leoption.Text = "Verified At Branch" Then
                    XtraMessageBox.Show("Only Inwarded request ( Without Punching the request ) user Can not verified the request At Branch", "Profile Modification")
                    Exit Sub
                End If
            End If

            ' RejectedDt is reused for both the 'V' and the 'R' status lookups, and VerifyHO is
            ' filled only in the second branch.
            Dim RejectedDt As DataTable
            Dim VerifyHO As DataTable

            ' Rejection At H.O. is refused, and so is any option from a Branch login with mCucat
            ' "U", once the same firm, client and transaction already has a row with Cstatusflag
            ' 'V'. The client and transaction numbers are put into the SQL unquoted, as numbers.
            If leoption.Text = "Rejection At H.O." Or (gLoginType.ToString.Trim = "Branch" And mCucat = "U") Then
                lcstrsql = ""
                lcstrsql = " SELECT * FROM tblclupdaterequest WHERE CFIRMNUMBER = '" & CurrentFirmNumber & "' AND NCOMMONCLIENTNUMBER = " & CurrentCommonClientNumber & "AND  ntrannumber = " & CurrentTransNumber & " and Cstatusflag = 'V' "

                RejectedDt = GetDataTable(lcstrsql)

                If RejectedDt.Rows.Count > 0 Then
                    XtraMessageBox.Show("After Verified at H.O. you can not edit the request", "Profile Modification")
                    Exit Sub
                End If
            ElseIf leoption.Text = "Verified At H.O." Or leoption.Text = "Update In LD" Then
                lcstrsql = ""
                ' Verified At H.O. and Update In LD run two lookups in order. A row with flag 'R'
                ' refuses first; then a row with flag 'A' refuses with the message about
                ' verification at branch.
                lcstrsql = " SELECT * FROM tblclupdaterequest WHERE CFIRMNUMBER = '" & CurrentFirmNumber & "' AND NCOMMONCLIENTNUMBER = " & CurrentCommonClientNumber & "AND  ntrannumber = " & CurrentTransNumber & " and Cstatusflag = 'R' "

                RejectedDt = GetDataTable(lcstrsql)

                If RejectedDt.Rows.Count > 0 Then
                    XtraMessageBox.Show("After Rejection you can not Verify or update the request", "Profile Modification")
                    Exit Sub
                End If

                lcstrsql = ""
                lcstrsql = " SELECT * FROM tblclupdaterequest WHERE CFIRMNUMBER = '" & CurrentFirmNumber & "' AND NCOMMONCLIENTNUMBER = " & CurrentCommonClientNumber & "AND  ntrannumber = " & CurrentTransNumber & " and Cstatusflag = 'A' "

                ' This lookup is reached only when no 'R' row exists, so the 'A' message never
                ' hides an 'R' refusal.
                VerifyHO = GetDataTable(lcstrsql)

                If VerifyHO.Rows.Count > 0 Then
                    XtraMessageBox.Show("Only punch request can not be verified at H.O. , Need to Verified At Branch", "Profile Modification")
                    Exit Sub
                End If
            End If



            ' This is only a warning. There is no Exit Sub, so an Update In LD save that includes
            ' a location change goes on.
            If chkLocationChange.Checked And leoption.Text = "Update In LD" Then
                XtraMessageBox.Show("Location can not be change in LD, please do it manually from LD", "ZENSATRO - Validation")
            End If

            ' The section checks below run only for options other than these five, Punch for
            ' example. Each section is checked only when its request checkbox is ticked, in the
            ' order written, and the first failure ends the save.
            If leoption.Text <> "Rejection At H.O." And leoption.Text <> "Discard At H.O." And leoption.Text <> "Verified At H.O." And leoption.Text <> "Update In LD" And leoption.Text <> "Verified At Branch" Then

                '*** Check Authorized person selection
                If chkauthorequest.Checked Then
                    ' With the authorization request ticked, authorization type Daily is not
                    ' accepted when the pay category is R-C.
                    If lousrOtherDetails.leldauthotype.Text.Trim = "Daily" And lousrOtherDetails.leldclientpaycategory.Text = "R-C" Then
                        XtraMessageBox.Show("Please Enter Proper Authorization type", "ZENSATRO -  Validation")
                        lousrOtherDetails.leldauthotype.Focus()
                        Exit Sub
                    End If

                    ' Which SEBI 10000 retain value counts depends on chkSebiretain. When it is
                    ' ticked, the live checkbox is used; when it is not, CSEBI10000RETAIN from row
                    ' 0 of moOtherdetailsdatatable is used. Either way, retain together with B2B
                    ' is refused.
                    If chkSebiretain.Checked Then
                        If lousrOtherDetails.chkSEBI10000retain.Checked And lousrOtherDetails.leldclientpaycategory.Text = "B2B" Then
                            XtraMessageBox.Show("For B2B Pay Category user does not allowed to check on SEBI 10000 Retain.", "ZENSATRO -  Validation")
                            Exit Sub
                        End If
                    Else
                        ' This needs moOtherdetailsdatatable to be loaded with at least one row.
                        ' If it is Nothing or empty, the indexing throws and the Catch handles it.
                        If moOtherdetailsdatatable.Rows(0)("CSEBI10000RETAIN").ToString.Trim = "Y" And lousrOtherDetails.leldclientpaycategory.Text = "B2B" Then
                            XtraMessageBox.Show("For B2B Pay Category user does not allowed to check on SEBI 10000 Retain.", "ZENSATRO -  Validation")
                            Exit Sub
                        End If

                    End If

                End If


                ' Retain together with Daily is refused whether or not the user agrees to change
                ' it. Yes only enables and ticks chkauthorequest and focuses the type field, so
                ' the next save attempt runs the authorization checks above.
                If chkSebiretain.Checked Then
                    If lousrOtherDetails.chkSEBI10000retain.Checked And lousrOtherDetails.leldauthotype.Text.Trim = "Daily" Then
                        XtraMessageBox.Show("Please Enter Proper Authorization type", "ZENSATRO -  Validation")
                        If XtraMessageBox.Show("Do you want to change Authorization type", "ZENSATRO - Validation", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            chkauthorequest.Enabled = True
                            chkauthorequest.Checked = True
                            lousrOtherDetails.leldauthotype.Focus()
                        End If
                        Exit Sub
                    ElseIf chkauthorequest.Checked Then
                        If lousrOtherDetails.chkSEBI10000retain.Checked And lousrOtherDetails.leldclientpaycategory.Text = "B2B" Then
                            XtraMessageBox.Show("For B2B Pay Category user does not allowed to check on SEBI 10000 Retain.", "ZENSATRO -  Validation")
                            Exit Sub
                        End If

                    ElseIf lousrOtherDetails.chkSEBI10000retain.Checked And moOtherdetailsdatatable.Rows(0)("CCLIENTPAYCATEGORY").ToString.Trim = "B2B" Then
                        XtraMessageBox.Show("For B2B Pay Category user does not allowed to check on SEBI 10000 Retain.", "ZENSATRO -  Validation")
                        Exit Sub

                    End If
                End If


                ' The ODIN DIET checks apply only when both chkOnlineDiet and the exe-based box
                ' are ticked. showsegmentdetails and showOtherdetails are called only while their
                ' cached tables are still Nothing, before the segment grid is read.
                If chkOnlineDiet.Checked And lousrOtherDetails.chkExeBased.Checked = True Then
                    If momfSegmentdetailsdatatable Is Nothing Then
                        showsegmentdetails()
                    End If
                    If moOtherdetailsdatatable Is Nothing Then
                        showOtherdetails()
                    End If

                    Dim mIndiet As Boolean = False


                    ' Scans the segment grid for a row with CODINDIETFLAG "Y" and stops at the
                    ' first one. For flags N, Y, N the loop ends at row 1 with mIndiet True; for
                    ' N, N it ends with mIndiet False.
                    For i As Integer = 0 To lousrsegmentdetails.grvwsegment.RowCount - 1

                        If lousrsegmentdetails.grvwsegment.GetRowCellValue(i, lousrsegmentdetails.grvwsegment.Columns("CODINDIETFLAG")).ToString.Trim = "Y" Then
                            mIndiet = True
                            Exit For
                        End If
                    Next

                    ' A request with no flagged segment is refused first. After that, a client
                    ' whose internet trading field is "N" is refused even when a segment is
                    ' flagged.
                    If lousrOtherDetails.chkExeBased.CheckState = CheckState.Checked And mIndiet = False Then
                        XtraMessageBox.Show("Please select the ODIN DIET Segment Details", "ZENSATRO - Validation")
                        Exit Sub
                    ElseIf lousrOtherDetails.chkExeBased.CheckState = CheckState.Checked And lousrOtherDetails2.ctxtldinternettradingclient.Text.Trim = "N" Then
                        XtraMessageBox.Show("ODIN DIET request allowed only for Internet Trading Client ", "ZENSATRO - Validation")
                        Exit Sub

                    End If

                    ' A row flagged for ODIN DIET whose CFLAG is "N" stops the save. A flagged row
                    ' with CFLAG "Y" passes.
                    For i As Integer = 0 To lousrsegmentdetails.grvwsegment.RowCount - 1
                        If lousrsegmentdetails.grvwsegment.GetRowCellValue(i, lousrsegmentdetails.grvwsegment.Columns("CFLAG")).ToString.Trim = "N" And lousrsegmentdetails.grvwsegment.GetRowCellValue(i, lousrsegmentdetails.grvwsegment.Columns("CODINDIETFLAG")).ToString.Trim = "Y" Then
                            XtraMessageBox.Show("ODIN DIET FLAG Activated only for active segment ZENSATRO - Validation")
                            Exit Sub
                        End If
                    Next

                End If

                If chkClientDetails.Checked Then
                    ' Choosing Others for nationality or occupation requires the matching
                    ' free-text box. Text that is blank after trimming counts as empty.
                    If lousrClientDetails.leNationality.Text = "Others" And lousrClientDetails.ctxtNationalityOther.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Select Other Nationality, ZENSATRO - Validation")
                        Exit Sub
                    End If
                    If lousrClientDetails.leOccupation.Text = "Others" And lousrClientDetails.ctxtOccupationOther.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Select Other Occupation, ZENSATRO - Validation")
                        Exit Sub
                    End If

                    '10244 Need to block "Reject" / "On hold" / "NA" in KRA Status in SEBI Details
                    If lousrClientDetails.lestockkaf.Text = "Yes" Then
                        ' When lestockkaf is Yes, both the KRA status and the KRA date must be
                        ' present. EditValue.ToString needs a value that is not Nothing; a Nothing
                        ' EditValue throws into the Catch.
                        If lousrClientDetails.lestockkrastatus.EditValue.ToString.Trim = "" Or lousrClientDetails.ddpstockkradate.Text = "" Then
                            XtraMessageBox.Show("Please Enter KRA status amd Kra Date in Client Details", "ZENSATRO Validation")
                            Exit Sub
                        End If
                    End If

                    ' Reject, On hold and NA are refused whatever lestockkaf says. Because of
                    ' Option Compare Text, values such as "on hold" or "REJECT" are refused as
                    ' well.
                    If lousrClientDetails.lestockkrastatus.EditValue.ToString.Trim = "Reject" Then
                        XtraMessageBox.Show("User can not save the request with KRA Staus as Reject", "ZENSATRO Validation")
                        Exit Sub
                    End If
                    If lousrClientDetails.lestockkrastatus.EditValue.ToString.Trim = "On hold" Then
                        XtraMessageBox.Show("User can not save the request with KRA Staus as On Hold", "ZENSATRO Validation")
                        Exit Sub
                    End If
                    If lousrClientDetails.lestockkrastatus.EditValue.ToString.Trim = "NA" Then
                        XtraMessageBox.Show("User can not save the request with KRA Staus as Not Applicable", "ZENSATRO Validation")
                        Exit Sub
                    End If
                    ' Under process is allowed for at most 30 days from the KRA date. The database
                    ' works out the gap in whole days between today and that date, truncating
                    ' both; a gap of 30 passes and a gap of 31 is refused.
                    If lousrClientDetails.lestockkrastatus.EditValue.ToString.Trim = "Under process" Then
                        lcstrsql = ""
                        lcstrsql = lcstrsql & "select trunc(sysdate) -  trunc(to_date('" & lousrClientDetails.ddpstockkradate.Text.Trim().Replace("'", "''") & "','dd/mm,yyyy')) from dual"

                        Dim diff As String = ""
                        diff = movalidate.GetRecord(lcstrsql)

                        ' The day count comes back as text. A value that Convert.ToInt32 cannot
                        ' read throws into the Catch instead of passing the check.
                        If Convert.ToInt32(diff) > 30 Then
                            XtraMessageBox.Show("KRA Status – Under Process 1 Month limit Cross", "ZENSATRO -  Error")
                            Exit Sub
                        End If

                    End If

                End If

                '******  Contact details changes  **********

                If chkContactDetails.Checked Then

                    ' Mobile and email values are read from Properties.AccessibleDescription, not
                    ' from the visible Text. A mobile that is neither empty nor the fixed literal
                    ' 6666666666 needs a mobile relation.
                    If Not loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "6666666666" Then
                        If Not loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "" And loUsrcontactDetails.leMobileRelation.Text.Trim = "" Then
                            XtraMessageBox.Show("Please select Mobile family in Contact Details", "ZENSATRO - Validation")
                            loUsrcontactDetails.leMobileRelation.Focus()
                            Exit Sub
                        End If
                    End If

                    ' Email follows the same rule: a value other than empty or its fixed literal
                    ' needs an email relation.
                    If Not loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "notprovided@notprovided.com" Then
                        If Not loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "" And loUsrcontactDetails.leEmailRelation.Text.Trim = "" Then
                            XtraMessageBox.Show("Please select Email family in Contact Details", "ZENSATRO - Validation")
                            loUsrcontactDetails.leEmailRelation.Focus()
                            Exit Sub
                        End If
                    End If

                    ' If either contact holds a real value, meaning neither empty nor its literal,
                    ' the family flag must be ticked.
                    If (Not loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "notprovided@notprovided.com" And Not loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "") Or (Not loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "6666666666" And Not loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "") Then
                        If Not loUsrcontactDetails.chkFamilyFlag.Checked Then
                            XtraMessageBox.Show("Please Select Family Flag In Contact Details", "ZENSATRO - Validation")
                            loUsrcontactDetails.chkFamilyFlag.Focus()
                            Exit Sub
                        End If
                    End If

                    ' A mobile marked Self must not already be the Self mobile of another client.
                    ' The query joins tblcldetails to TBLLDCLDETAILS on the client number and
                    ' leaves out the current client, and the message names the CTERMINALID of the
                    ' first match. Only emptiness is tested before this lookup.
                    If Not loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "" And loUsrcontactDetails.leMobileRelation.Text.Trim = "Self" Then
                        Dim MobileNumberbank As DataTable
                        lcstrsql = ""
                        lcstrsql = " select tblcldetails.ncommonclientnumber , cpannumber ,cmobilenumber ,TBLLDCLDETAILS.Cmobilefamily , TBLLDCLDETAILS.CTERMINALID "
                        lcstrsql = lcstrsql & " from tblcldetails , TBLLDCLDETAILS "
                        lcstrsql = lcstrsql & " where tblcldetails.ncommonclientnumber = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER "
                        lcstrsql = lcstrsql & " and  cmobilenumber = '" & loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim.Replace("'", "''") & "' and Cmobilefamily = 'Self' and tblcldetails.ncommonclientnumber <> " & CurrentCommonClientNumber

                        MobileNumberbank = generalmodule.GetDataTable(lcstrsql)

                        If MobileNumberbank.Rows.Count > 0 Then
                            XtraMessageBox.Show("Please select Valid Mobile family relation, Mobile Number allready exist for " & MobileNumberbank.Rows(0)("CTERMINALID").ToString.Trim & ", ZENSATRO - Validation")
                            loUsrcontactDetails.leMobileRelation.Focus()
                            Exit Sub
                        End If
                    End If

                    ' Applies the same uniqueness rule to an email marked Self, matched against
                    ' the cemailaddress of other clients.
                    If Not loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "" And loUsrcontactDetails.leEmailRelation.Text.Trim = "Self" Then
                        Dim EmailidBank As DataTable
                        lcstrsql = ""
                        lcstrsql = " select tblcldetails.ncommonclientnumber , cpannumber ,cemailaddress , TBLLDCLDETAILS.Cemailfamily , TBLLDCLDETAILS.CTERMINALID "
                        lcstrsql = lcstrsql & " from tblcldetails , TBLLDCLDETAILS "
                        lcstrsql = lcstrsql & " where tblcldetails.ncommonclientnumber = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER "
                        lcstrsql = lcstrsql & " and  cemailaddress = '" & loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim.Replace("'", "''") & "' and Cemailfamily = 'Self' and tblcldetails.ncommonclientnumber <> " & CurrentCommonClientNumber

                        EmailidBank = generalmodule.GetDataTable(lcstrsql)

                        If EmailidBank.Rows.Count > 0 Then
                            XtraMessageBox.Show("Please select valid Email family relation ,Email Id allready exist for " & EmailidBank.Rows(0)("CTERMINALID").ToString.Trim & ", ZENSATRO - Validation")
                            loUsrcontactDetails.leEmailRelation.Focus()
                            Exit Sub
                        End If
                    End If

                    ' The first matching branch wins. "Sms+Email" needs both email and mobile to
                    ' be non-empty and different from their fixed literals. Each of them empty or
                    ' at its literal gives "None". The later Sms and Email branches are reached
                    ' only after those cases have been ruled out. EditValue and Text are both set
                    ' so the lookup and its display agree.
                    If Not loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "notprovided@notprovided.com" And Not loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "6666666666" And Not loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "" And Not loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "Sms+Email"
                        loUsrcontactDetails.leTypeOfServices.Text = "Sms+Email"
                    ElseIf loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "notprovided@notprovided.com" And loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "6666666666" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "None"
                        loUsrcontactDetails.leTypeOfServices.Text = "None"
                    ElseIf (loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "" Or loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "notprovided@notprovided.com") And (loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "" Or loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "6666666666") Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "None"
                        loUsrcontactDetails.leTypeOfServices.Text = "None"
                    ElseIf loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "notprovided@notprovided.com" And Not loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "Sms"
                        loUsrcontactDetails.leTypeOfServices.Text = "Sms"
                    ElseIf loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "" And Not loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "Sms"
                        loUsrcontactDetails.leTypeOfServices.Text = "Sms"
                    ElseIf Not loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "" And loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "6666666666" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "Email"
                        loUsrcontactDetails.leTypeOfServices.Text = "Email"
                    ElseIf Not loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "" And loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "Email"
                        loUsrcontactDetails.leTypeOfServices.Text = "Email"
                    End If


                End If


                ' ************   CLIENT STATUS CHANGE CONTACT DETAILS ****************

                If chkclstatus.Checked Then

                    ' Only a change from a stored Suspended status to Active needs both contacts.
                    ' The new status is the lookup's EditValue, and the old one is CCLIENTSTATUS
                    ' in row 0 of moOtherdetailsdatatable.
                    If lousrOtherDetails.leldclientstatus.EditValue = "Active" And moOtherdetailsdatatable.Rows(0)("CCLIENTSTATUS").ToString.Trim = "Suspended" Then

                        ' When contact details are being edited, the live AccessibleDescription
                        ' values are tested. Otherwise the stored CMOBILENUMBER and CEMAILADDRESS
                        ' in moaddressconDataTable are tested, after ShowAddressContactdetails has
                        ' loaded it if it was still Nothing. Only an empty value fails here, so
                        ' the fixed literals count as present.
                        If chkContactDetails.Checked Then
                            If loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "" Or loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "" Then
                                XtraMessageBox.Show("Please select Mobile and Email in Contact Details", "ZENSATRO - Validation")
                                ' Yes enables and ticks chkContactDetails for the next attempt;
                                ' the save ends either way.
                                If XtraMessageBox.Show("Do you want to change Contact Details ", "ZENSATRO - Validation", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    chkContactDetails.Enabled = True
                                    chkContactDetails.Checked = True
                                End If
                                Exit Sub
                            End If
                        Else
                            If moaddressconDataTable Is Nothing Then
                                ShowAddressContactdetails()
                            End If
                            If moaddressconDataTable.Rows(0)("CMOBILENUMBER").ToString.Trim = "" Or moaddressconDataTable.Rows(0)("CEMAILADDRESS").ToString.Trim = "" Then
                                XtraMessageBox.Show("Please select Mobile and Email in Contact Details", "ZENSATRO - Validation")
                                If XtraMessageBox.Show("Do you want to change Contact Details ", "ZENSATRO - Validation", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    chkContactDetails.Enabled = True
                                    chkContactDetails.Checked = True
                                End If
                                Exit Sub
                            End If
                        End If

                    End If

                End If

                If chkNomineeDetails.Checked Then
                    If lousrNomineeDetails.ctxtNomName.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Nominee name", "ZENSATRO - Validation")
                        lousrNomineeDetails.ctxtNomName.Focus()
                        Exit Sub
                    End If
                    If lousrNomineeDetails.ctxtNomRelation.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Nominee Relation", "ZENSATRO - Validation")
                        lousrNomineeDetails.ctxtNomRelation.Focus()
                        Exit Sub
                    End If
                    If lousrNomineeDetails.ctxtNomAdd1.Text.Trim = "" Or lousrNomineeDetails.ctxtNomCity.Text = "" Or lousrNomineeDetails.ctxtNomCountry.Text = "" Or lousrNomineeDetails.lenomstate.EditValue = "" Or lousrNomineeDetails.ntxtNomPinCode.Text = "" Then
                        XtraMessageBox.Show("Please Enter Nominee Address Details ", "ZENSATRO - Validation")
                        lousrNomineeDetails.ctxtNomName.Focus()
                        Exit Sub
                    End If
                    If lousrNomineeDetails.ddpNomDOB.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Nominee Date Of Birth", "ZENSATRO - Validation")
                        lousrNomineeDetails.ctxtNomRelation.Focus()
                        Exit Sub
                    End If

                    If lousrNomineeDetails.chkIsMinor.CheckState = CheckState.Checked Then
                        If lousrNomineeDetails.ctxtGuarName.Text.Trim = "" Then
                            XtraMessageBox.Show("Please Enter Nominee Guardian name", "ZENSATRO - Validation")
                            lousrNomineeDetails.ctxtGuarName.Focus()
                            Exit Sub
                        End If
                        If lousrNomineeDetails.ctxtGuarPan.Text.Trim = "" Then
                            XtraMessageBox.Show("Please Enter Nominee Guardian PAN", "ZENSATRO - Validation")
                            lousrNomineeDetails.ctxtGuarPan.Focus()
                            Exit Sub
                        End If
                        If lousrNomineeDetails.ctxtGuarRelation.Text.Trim = "" Then
                            XtraMessageBox.Show("Please Enter Nominee Guardian Relation", "ZENSATRO - Validation")
                            lousrNomineeDetails.ctxtGuarRelation.Focus()
                            Exit Sub
                        End If
                        If lousrNomineeDetails.ctxtGuarAdd1.Text.Trim = "" Then
                            XtraMessageBox.Show("Please Enter Nominee Guardian Address 1", "ZENSATRO - Validation")
                            lousrNomineeDetails.ctxtGuarAdd1.Focus()
                            Exit Sub
                        End If
                        If lousrNomineeDetails.ddpGuarDOB.Text.Trim = "" Then
                            XtraMessageBox.Show("Please Enter Nominee Guardian DOB", "ZENSATRO - Validation")
                            lousrNomineeDetails.ddpGuarDOB.Focus()
                            Exit Sub
                        End If
                        If lousrNomineeDetails.ntxtGuarMobNo.Text.Trim = "" Then
                            XtraMessageBox.Show("Please Enter Nominee Guardian Mobile", "ZENSATRO - Validation")
                            lousrNomineeDetails.ntxtGuarMobNo.Focus()
                            Exit Sub
                        End If
                    End If
                End If

                '******  Proxy details changes  **********

                If chkProxyDetails.Checked Then
                    ' The proxy fields are required in the order written, and the first blank one
                    ' is reported and focused.
                    If lousrproxyDetails.ctxtproxyrefno.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Reference Number", "ZENSATRO - Validation")
                        lousrproxyDetails.ctxtproxyrefno.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.ctxtproxyname.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Name", "ZENSATRO - Validation")
                        lousrproxyDetails.ctxtproxyname.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.leProxyRelation.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Relation", "ZENSATRO - Validation")
                        lousrproxyDetails.leProxyRelation.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.ctxtproxycontact.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Contact Number", "ZENSATRO - Validation")
                        lousrproxyDetails.ctxtproxycontact.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.leproxygender.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Gender", "ZENSATRO - Validation")
                        lousrproxyDetails.leproxygender.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.ddpproxydob.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Date Of Birth", "ZENSATRO - Validation")
                        lousrproxyDetails.ddpproxydob.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.leproxygender.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Gender", "ZENSATRO - Validation")
                        lousrproxyDetails.leproxygender.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.ctxtproxypan.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Pan", "ZENSATRO - Validation")
                        lousrproxyDetails.ctxtproxypan.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.ctxtproxyaddress1.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Address 1", "ZENSATRO - Validation")
                        lousrproxyDetails.ctxtproxyaddress1.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.ctxtproxyaddress2.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Address 2", "ZENSATRO - Validation")
                        lousrproxyDetails.ctxtproxyaddress2.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.ctxtproxyaddress3.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Address 3", "ZENSATRO - Validation")
                        lousrproxyDetails.ctxtproxyaddress3.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.ctxtproxycity.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy City", "ZENSATRO - Validation")
                        lousrproxyDetails.ctxtproxycity.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.leproxystate.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy State", "ZENSATRO - Validation")
                        lousrproxyDetails.leproxystate.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.ctxtproxypin.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Pin", "ZENSATRO - Validation")
                        lousrproxyDetails.ctxtproxypin.Focus()
                        Exit Sub
                    End If
                    If lousrproxyDetails.ctxtproxycountry.Text.Trim = "" Then
                        XtraMessageBox.Show("Please Enter Proxy Country", "ZENSATRO - Validation")
                        lousrproxyDetails.ctxtproxycountry.Focus()
                        Exit Sub
                    End If

                    ' An empty cheque grid is refused outright. When rows are present,
                    ' setChargesamount runs first, and only then is the Proxy Stamp Duty row
                    ' inspected.
                    If lousrcheckentry.grvwsslcheckentry.RowCount = 0 Then
                        XtraMessageBox.Show("Please Enter cheque details in SSL tab for Proxy Stamp Duty ", "ZENSATRO - Validation")
                        Exit Sub
                    Else
                        setChargesamount()

                    End If

                    ' A Proxy Stamp Duty row with a non-zero amount needs a cheque number other
                    ' than "0" and a non-empty date, bank name, account number, series code and
                    ' deposit bank code. The amount test is done on text: only the exact text "0"
                    ' counts as zero, so an amount reading "0.00" still needs cheque details.
                    For irow As Integer = 0 To lousrcheckentry.grvwsslcheckentry.RowCount - 1
                        If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDESCRIPTION").ToString.Trim = "Proxy Stamp Duty" Then

                            If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "NAMOUNT").ToString.Trim <> "0" Then

                                If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CCHEQUENUMBER").ToString.Trim = "0" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "DCHEQUEDATE").ToString.Trim = "" _
                                    Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CBANKNAME").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CBANKACCOUNTNUMBER").ToString.Trim = "" _
                                    Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CBSERIESCODE").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDEPOSITBANKCODE").ToString.Trim = "" Then

                                    XtraMessageBox.Show("Please Enter cheque details in Cheque Details for " & lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDESCRIPTION") & "", "ZENSATRO - Validation")
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next

                End If


                ''*****Margin Trading  Checked************
                If chkMarginTrading.Checked Then
                    ' setChargesamount runs whenever margin trading is requested. The cheque rule
                    ' for the Margin Trading row applies only when the margin trading box in other
                    ' details is also ticked.
                    setChargesamount()

                    '*** Change on 17-11-2017 for validation cheque details entered on 18-11-2017*****
                    If lousrOtherDetails.chkMargintrading.Checked Then
                        For irow As Integer = 0 To lousrcheckentry.grvwsslcheckentry.RowCount - 1
                            If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDESCRIPTION").ToString.Trim = "Margin Trading" Then
                                If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "NAMOUNT").ToString.Trim <> "0" Then
                                    If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CCHEQUENUMBER").ToString.Trim = "0" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "DCHEQUEDATE").ToString.Trim = "" _
                                        Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CBANKNAME").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CBANKACCOUNTNUMBER").ToString.Trim = "" _
                                        Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CBSERIESCODE").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDEPOSITBANKCODE").ToString.Trim = "" Then

                                        XtraMessageBox.Show("Please Enter cheque details in Cheque Details tab for " & lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDESCRIPTION") & "", "ZENSATRO - Validation")
                                        Exit Sub
                                    End If
                                End If
                            End If
                        Next
                    End If


                End If
                '*** End


                Dim mAmount As String = ""
                '*** schemecode changes ******
                If chkSchemecode.Checked Then
                    ' mAmount holds lnminamount as text. For the Margin Cheque Details row, a
                    ' non-zero amount needs full cheque details, and a zero amount is refused
                    ' unless mAmount is exactly "0". With mAmount "5000" and NAMOUNT "0", the save
                    ' stops and asks for an amount.
                    mAmount = lnminamount
                    For irow As Integer = 0 To lousrcheckentry.grvwsslcheckentry.RowCount - 1
                        If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDESCRIPTION").ToString.Trim = "Margin Cheque Details" Then

                            If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "NAMOUNT").ToString.Trim <> "0" Then

                                If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CCHEQUENUMBER").ToString.Trim = "0" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "DCHEQUEDATE").ToString.Trim = "" _
                                    Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CBANKNAME").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CBANKACCOUNTNUMBER").ToString.Trim = "" _
                                    Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CBSERIESCODE").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDEPOSITBANKCODE").ToString.Trim = "" Then

                                    XtraMessageBox.Show("Please Enter cheque details in Cheque Details tab for " & lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDESCRIPTION") & "", "ZENSATRO - Validation")
                                    Exit Sub
                                End If
                            Else
                                If mAmount <> "0" Then
                                    XtraMessageBox.Show("Please Enter amount in Cheque Details tab for " & lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDESCRIPTION") & "", "ZENSATRO - Validation")
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                End If
                '** end ***


                'krakarta coparcener

                If chkkraCoparcener.Checked = True Then
                    ' Only the first two rows of the KRA director grid, indexes 0 and 1, are
                    ' checked. For each listed column, a DBNull cell stops the save and the
                    ' message names the column caption. An empty string is not DBNull and passes.
                    For index As Integer = 0 To 1
                        For j As Integer = 0 To lousrOtherDetails2.grvwkradirector.Columns.Count - 1

                            ' The long Or list decides which columns are mandatory. A column
                            ' outside it is never checked, and a listed field name that is not in
                            ' the grid is simply never matched.
                            If lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CADDITIONALPAN" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CADDITIONALNAME" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CRELATIONSHIPDESC" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CPEPSTATUSDESC" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CADDRESSPROOFDESC" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CADDRESS1" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CADDRESS2" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CADDRESS3" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CCITY" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CPIN" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CSTATE" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CCOUNTRY" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CDESIGNATION" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CEMAILID" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CMOBILE" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CGENDER" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CMARITIALSTATUS" Or lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString = "CRESIDENTIALSTATUS" Then

                                If IsDBNull(lousrOtherDetails2.grvwkradirector.GetRowCellValue(index, lousrOtherDetails2.grvwkradirector.Columns(j).FieldName.ToString)) Then
                                    Dim lccaption As String = ""
                                    lccaption = lousrOtherDetails2.grvwkradirector.Columns(j).Caption.ToString.Trim
                                    XtraMessageBox.Show("Please enter " & lccaption & " in Kra director details for Non-Individual client ", "ZENSATRO - Validation")
                                    lousrOtherDetails2.grvwkradirector.Focus()
                                    Exit Sub
                                End If

                            End If
                        Next

                    Next

                End If

                '********************Address Details*********************
                If chkAddressDetails.Checked Then
                    ' A GST number is checked only when one is typed. checkgstno is given the Text
                    ' value, while the PAN match below reads the AccessibleDescription instead.
                    If lousraddressDetails.ctxtGstNumber.Text.Trim <> "" Then
                        Dim lblnstatus As Boolean = checkgstno(lousraddressDetails.ctxtGstNumber.Text.ToString.Trim)
                        If lblnstatus = False Then
                            XtraMessageBox.Show("Invalid GST NUMBER , Please check State with first two character", "ZENSATRO -  Validation")
                            lousraddressDetails.ctxtGstNumber.Focus()
                            Exit Sub
                        Else
                            Dim strPanno As String = ""
                            ' The PAN comes from the client details box when it is filled, and
                            ' from lcpannumber otherwise.
                            If lousrClientDetails.ctxtPanNumber.Properties.AccessibleDescription.Trim = "" Then
                                strPanno = lcpannumber
                            Else
                                strPanno = lousrClientDetails.ctxtPanNumber.Properties.AccessibleDescription.Trim
                            End If
                            ' Substring(2, 10) skips the first two characters and takes the next
                            ' ten, which must equal the PAN exactly. A value shorter than twelve
                            ' characters makes Substring throw into the Catch.
                            If lousraddressDetails.ctxtGstNumber.Properties.AccessibleDescription.Trim.Substring(2, 10) <> strPanno Then
                                XtraMessageBox.Show("Invalid GST NUMBER , Please check with PAN from Third character", "ZENSATRO -  Validation")
                                lousraddressDetails.ctxtGstNumber.Focus()
                                Exit Sub
                            End If

                        End If
                    End If

                    Dim strgstnumber As String = ""
                    ' A chosen service state must have a GST number for this firm in
                    ' tblstategstlookup, reached over the cmldlink database link. rpad to 25 on
                    ' both sides pads short names and cuts longer ones, so trailing blanks and
                    ' anything beyond 25 characters do not affect the match.
                    If lousraddressDetails.leServiceState.Text.Trim <> "" Then
                        strgstnumber = " "
                        lcstrsql = ""
                        lcstrsql = lcstrsql & " select CGSTNUMBER from ldbo.tblstategstlookup@cmldlink "
                        lcstrsql = lcstrsql & " where cfirmnumber = '" & CurrentFirmNumber & "' "
                        lcstrsql = lcstrsql & " and rpad(cstate,25,' ') = rpad('" & lousraddressDetails.leServiceState.Text.Trim().Replace("'", "''") & "',25,' ')"

                        strgstnumber = movalidate.GetRecord(lcstrsql)


                        ' Trim turns Nothing into an empty string, so both a missing row and a
                        ' blank column refuse the save. The initial single space is overwritten by
                        ' the lookup result before this test.
                        If Trim(strgstnumber) = "" Then

                            XtraMessageBox.Show("GST Number not specify for this state", "ZENSATRO -  Service State Validation")
                            Exit Sub

                        End If

                    End If
                End If

                ' mDefault becomes 1 if any DP row is marked default. It is declared outside the
                ' DP block but is only set and read inside it.
                Dim mDefault As Integer = 0

                If chkDpDetails.Checked Then

                    ' CloseEditor and ValidateEditor commit a cell that is still being edited into
                    ' the grid's data, so the reads below see the value the user just typed.
                    lousrDpDetails.grVwdpdetails.CloseEditor()
                    lousrDpDetails.grVwdpdetails.ValidateEditor()

                    ' CR pending validation
                    For index As Integer = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        ' Rows with CDPRECOVERYFLAG "N" need both a DP code and a DP id; other
                        ' rows are not checked for these fields.
                        If lousrDpDetails.grVwdpdetails.GetRowCellValue(index, "CDPRECOVERYFLAG").ToString = "N" Then
                            If lousrDpDetails.grVwdpdetails.GetRowCellValue(index, "CDPCODE").ToString.Trim = "" Or lousrDpDetails.grVwdpdetails.GetRowCellValue(index, "CDPID").ToString.Trim = "" Then
                                XtraMessageBox.Show("Please Enter Dp code , Dp Id details in Dp details", "ZENSATRO - Validation")
                                Exit Sub

                            End If
                        End If

                        If lousrDpDetails.grVwdpdetails.GetRowCellValue(index, "CDEFAULT").ToString.Trim = "Y" Then
                            mDefault = 1
                        End If

                    Next


                    ' mPoagiven is "Y" when any row, beneficiary rows included, has CPOAGIVEN "Y".
                    ' It is passed to checkdpdetailsfromdummy, whose result is not used here, and
                    ' it later decides whether the stamp duty cheque check runs.
                    Dim mPoagiven As String = "N"
                    For irow As Integer = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        If lousrDpDetails.grVwdpdetails.GetRowCellValue(irow, "CPOAGIVEN").ToString.Trim = "Y" Then
                            mPoagiven = "Y"
                            Exit For
                        End If


                    Next


                    checkdpdetailsfromdummy(mPoagiven)

                    '***** Default 
                    If mDefault = 0 Then
                        XtraMessageBox.Show("Please Enter Default Record in Dp details", "ZENSATRO - Validation")
                        Exit Sub
                    End If

                    ' strdpflag gets one character per row: Y for a beneficiary row and N for any
                    ' other. InStr returning 0 means there is no non-beneficiary row. Rows Y, N, Y
                    ' give "YNY" and pass; rows Y, Y give "YY" and stop.
                    Dim strdpflag As String = ""
                    For irow As Integer = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        ' **** Either DP General Or benificiary has To be filled . If Benificiary check , But no benificiary details is entered, Throw a error.
                        If lousrDpDetails.grVwdpdetails.GetRowCellValue(irow, "CBENACCOUNT").ToString.Trim = "Y" Then
                            strdpflag = strdpflag & "Y"
                        Else
                            strdpflag = strdpflag & "N"
                        End If
                    Next

                    If InStr(strdpflag, "N") = 0 Then
                        XtraMessageBox.Show("Please Enter DP details ", "ZENSATRO - Validation")
                        Exit Sub
                    End If


                    For irow As Integer = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        ' **** Benificiary can no be set on default
                        If lousrDpDetails.grVwdpdetails.GetRowCellValue(irow, "CBENACCOUNT").ToString.Trim = "Y" And lousrDpDetails.grVwdpdetails.GetRowCellValue(irow, "CDEFAULT").ToString.Trim = "Y" Then
                            XtraMessageBox.Show("Benificiary account can not be set as Default", "ZENSATRO - Validation")
                            Exit Sub
                        End If

                    Next


                    lousrDpDetails.grVwdpdetails.RefreshData()


                    ' For non-beneficiary rows, CRESTRICT is rewritten: N on the default row and Y
                    ' on every other row, while beneficiary rows keep their value. These writes
                    ' happen before the POA check, so they stay in the grid even if the save stops
                    ' there.
                    For irow As Integer = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1

                        ' **** Allow to Change the restrict fiag in default record and Not Benificiary Account record
                        If lousrDpDetails.grVwdpdetails.GetRowCellValue(irow, "CBENACCOUNT").ToString.Trim <> "Y" Then
                            If lousrDpDetails.grVwdpdetails.GetRowCellValue(irow, "CDEFAULT").ToString.Trim = "Y" Then
                                lousrDpDetails.grVwdpdetails.SetRowCellValue(irow, "CRESTRICT", "N")
                            Else
                                lousrDpDetails.grVwdpdetails.SetRowCellValue(irow, "CRESTRICT", "Y")
                            End If

                        End If
                    Next


                    '*** count checked row ***
                    Dim mChecked As Integer = 0
                    Dim mUnChecked As Integer = 0

                    '*** count Unchecked row *
                    For irow As Integer = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        If lousrDpDetails.grVwdpdetails.GetRowCellValue(irow, "CBENACCOUNT").ToString.Trim <> "Y" Then
                            If lousrDpDetails.grVwdpdetails.GetRowCellValue(irow, "CPOAGIVEN").ToString.Trim = "Y" Then
                                mChecked = mChecked + 1
                            Else
                                mUnChecked = mUnChecked + 1
                            End If
                        End If
                    Next

                    If mChecked <> 0 And mUnChecked <> 0 Then
                        XtraMessageBox.Show("POA details Mismatch", "ZENSATRO - Validation")
                        Exit Sub
                    End If


                    ' The Stamp Duty cheque rule applies only when the check entry request is
                    ' ticked and some DP row has POA. setChargesamount runs first, as it does in
                    ' the other cheque checks.
                    If chkCheckEntry.Checked And mPoagiven = "Y" Then

                        setChargesamount()

                        For irow As Integer = 0 To lousrcheckentry.grvwsslcheckentry.RowCount - 1
                            If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDESCRIPTION").ToString.Trim = "Stamp Duty" Then

                                If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "NAMOUNT").ToString.Trim <> "0" Then

                                    If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CCHEQUENUMBER").ToString.Trim = "0" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "DCHEQUEDATE").ToString.Trim = "" _
                                        Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CBANKNAME").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CBANKACCOUNTNUMBER").ToString.Trim = "" _
                                        Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CBSERIESCODE").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDEPOSITBANKCODE").ToString.Trim = "" Then

                                        XtraMessageBox.Show("Please Enter cheque details in Cheque Details for " & lousrcheckentry.grvwsslcheckentry.GetRowCellValue(irow, "CDESCRIPTION") & "", "ZENSATRO - Validation")
                                        Exit Sub
                                    End If
                                End If
                            End If

                        Next

                    End If


                End If

                If chkbankdetails.Checked Then

                    ' Only rows that have a bank name are checked. An IFSC, when present, must be
                    ' exactly 11 characters after trimming, and a MICR exactly 9; an empty code
                    ' passes. A 10-character IFSC, for example, is refused.
                    For irow As Integer = 0 To lousrBankDetails.grvwldbankdetails.RowCount - 1
                        If lousrBankDetails.grvwldbankdetails.GetRowCellValue(irow, "CBANKNAME").ToString.Trim <> "" Then

                            If lousrBankDetails.grvwldbankdetails.GetRowCellValue(irow, "CIFSCCODE").ToString.Trim.Length > 0 Then
                                If lousrBankDetails.grvwldbankdetails.GetRowCellValue(irow, "CIFSCCODE").ToString.Trim.Length <> 11 Then
                                    XtraMessageBox.Show("11 Charcter IFSC CODE should be required", "LDCM: Bank IFSC CODE")
                                    Exit Sub
                                End If

                            End If

                        End If

                        If lousrBankDetails.grvwldbankdetails.GetRowCellValue(irow, "CBANKNAME").ToString.Trim <> "" Then
                            If lousrBankDetails.grvwldbankdetails.GetRowCellValue(irow, "CBANKMICRCODE").ToString.Trim.Length > 0 Then
                                If lousrBankDetails.grvwldbankdetails.GetRowCellValue(irow, "CBANKMICRCODE").ToString.Trim.Length <> 9 Then
                                    XtraMessageBox.Show("9 Charcter MICR CODE should be required", "LDCM: Bank MICR CODE")
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                End If

                ''*** Change on -- 21-09-2017 **
                If chkInternetTrading.Checked Then
                    lcstrsql = ""
                    ' Takes the bank code from the client's first tblldcldpbank row; if there is
                    ' no row, Rows(0) throws into the Catch. That code is then looked up among the
                    ' firm's rows in bank over cmldlink with natombank = 1, matched on the trimmed
                    ' OOWNCODE.
                    lcstrsql = " select cbankcode from tblldcldpbank WHERE ncommonclientnumber =  " & CurrentCommonClientNumber
                    Dim BANKCODE_ As DataTable
                    BANKCODE_ = generalmodule.GetDataTable(lcstrsql)

                    Dim MATOMBANK As String = ""
                    MATOMBANK = BANKCODE_.Rows(0)(0).ToString.Trim

                    lcstrsql = ""
                    lcstrsql = "select OOWNCODE from bank@cmldlink where natombank = 1 and firmnumber = '" & CurrentFirmNumber & "' AND trim(oowncode) = '" & MATOMBANK & "'"
                    Dim ATOMOWNCODE As DataTable
                    ATOMOWNCODE = generalmodule.GetDataTable(lcstrsql)

                    ' An internet trading client ("Y") whose provider EditValue is "1" needs the
                    ' bank code to be in that set. A client marked "N" must have provider "2".
                    ' Every other combination passes. EditValue.Trim is resolved at run time on
                    ' the lookup's value.
                    If ATOMOWNCODE.Rows.Count = 0 And lousrOtherDetails2.ctxtldinternettradingclient.Text.Trim = "Y" And lousrOtherDetails2.leldinternetsoftwareprovider.EditValue.Trim = "1" Then
                        XtraMessageBox.Show("Internet Trading not allowed because default bank selected is Not in ATOM Bank", " ZENSATRO - Validation")
                        Exit Sub
                    ElseIf lousrOtherDetails2.ctxtldinternettradingclient.Text.Trim = "N" And lousrOtherDetails2.leldinternetsoftwareprovider.EditValue.Trim <> "2" Then
                        XtraMessageBox.Show("Invalid Internet Software provider Enter", " ZENSATRO - Validation")
                        lousrOtherDetails2.leldinternetsoftwareprovider.Focus()
                        Exit Sub


                    End If

                End If

                '******* Segment Details changes ********
                If chkSegmentdetails.Checked Then
                    ' mFlag is set when an active (CFLAG "Y") Cash Segment row has OPERATION B, N
                    ' or SX, and only then is the saved DP detail lookup below run.
                    Dim mFlag As Boolean = False
                    For irow As Integer = 0 To lousrsegmentdetails.grvwsegment.RowCount - 1
                        If lousrsegmentdetails.grvwsegment.GetRowCellValue(irow, lousrsegmentdetails.grvwsegment.Columns("CFLAG")).ToString.Trim = "Y" And lousrsegmentdetails.grvwsegment.GetRowCellValue(irow, lousrsegmentdetails.grvwsegment.Columns("CSEGMENTACTIVATED")).ToString.Trim = "Cash Segment" And (lousrsegmentdetails.grvwsegment.GetRowCellValue(irow, lousrsegmentdetails.grvwsegment.Columns("OPERATION")).ToString.Trim = "B" Or lousrsegmentdetails.grvwsegment.GetRowCellValue(irow, lousrsegmentdetails.grvwsegment.Columns("OPERATION")).ToString.Trim = "N" Or lousrsegmentdetails.grvwsegment.GetRowCellValue(irow, lousrsegmentdetails.grvwsegment.Columns("OPERATION")).ToString.Trim = "SX") Then
                            mFlag = True
                            Exit For
                        End If
                    Next

                    If mFlag Then
                        lcstrsql = ""
                        lcstrsql = " select CDPID ,  CDPCODE from TBLLDCLDPDETAILS WHERE ncommonclientnumber =  " & CurrentCommonClientNumber
                        Dim DPID_ As DataTable
                        DPID_ = generalmodule.GetDataTable(lcstrsql)


                        ' When the client has no saved DP rows and modpdetailsdatatable is not
                        ' loaded, the user is sent to DP details. After OK, the DP request is
                        ' ticked and enabled, boolbendpdt is set, and setstockbendp gets the count
                        ' of grid rows with a non-empty DP id. The save ends either way and has to
                        ' be started again.
                        If DPID_.Rows.Count = 0 And modpdetailsdatatable Is Nothing Then
                            If XtraMessageBox.Show("Do you want to set Benificiary account DP details ", "Dp Details - Validation", MessageBoxButtons.OK) = DialogResult.OK Then
                                chkDpDetails.Checked = True
                                chkDpDetails.Enabled = True
                                boolbendpdt = True
                                Dim lnRowCount As Integer = 0
                                For irow As Integer = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                                    If lousrDpDetails.grVwdpdetails.GetRowCellValue(irow, "CDPID").ToString.Trim <> "" Then
                                        lnRowCount = lnRowCount + 1
                                    End If
                                Next

                                setstockbendp(lnRowCount)
                            End If

                            Exit Sub

                        End If
                    End If

                    ' Each active BSEM row runs the same MICR lookup on the client's first
                    ' tblldcldpbank row, which must give a non-empty code, and requires a holding
                    ' type. A Joint holding also needs the second holder's name and PAN.
                    For irow As Integer = 0 To lousrsegmentdetails.grvwsegment.RowCount - 1
                        If lousrsegmentdetails.grvwsegment.GetRowCellValue(irow, lousrsegmentdetails.grvwsegment.Columns("CFLAG")).ToString.Trim = "Y" And lousrsegmentdetails.grvwsegment.GetRowCellValue(irow, lousrsegmentdetails.grvwsegment.Columns("CEXCHANGE")).ToString.Trim = "BSEM" Then

                            lcstrsql = ""
                            lcstrsql = " select cbankmicrcode from tblldcldpbank WHERE ncommonclientnumber =  " & CurrentCommonClientNumber
                            Dim BANKMICRCODE_ As DataTable
                            BANKMICRCODE_ = generalmodule.GetDataTable(lcstrsql)

                            Dim MICRCODE As String = ""
                            ' Rows(0) throws into the Catch when the client has no tblldcldpbank
                            ' row.
                            MICRCODE = BANKMICRCODE_.Rows(0)(0).ToString.Trim

                            If MICRCODE = "" Then
                                XtraMessageBox.Show("Please Enter Bank MICR Code for default Bank", "ZENSATRO - Validation")
                                Exit Sub
                            End If

                            If lousrsegmentdetails.lestockholdingtype.Text.Trim = "" Then
                                XtraMessageBox.Show("Please Enter MF details, Holding Type In Segment Details tab ", "ZENSATRO - Validation")
                                Exit Sub
                            End If

                            If lousrsegmentdetails.lestockholdingtype.Text.Trim = "Joint" Then
                                If lousrsegmentdetails.ctxtclientname2.Text.Trim = "" Or lousrsegmentdetails.ctxtclientpan2.Text.Trim = "" Then
                                    XtraMessageBox.Show("Please Enter MF details for BSEM in Segment details", "ZENSATRO - Validation")
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next


                    '*** Check ODIN Diet ****
                    For irow As Integer = 0 To lousrsegmentdetails.grvwsegment.RowCount - 1
                        ' lcodindietflag is a form field that is set to "Y" when any segment row
                        ' is flagged; this loop only ever sets it to "Y".
                        If lousrsegmentdetails.grvwsegment.GetRowCellValue(irow, lousrsegmentdetails.grvwsegment.Columns("CODINDIETFLAG")).ToString.Trim = "Y" Then
                            lcodindietflag = "Y"
                            Exit For
                        End If

                    Next

                    ''****** It is added to Check Mandatory Segment details
                    If Not checkMandatorySegmentdetails() Then
                        ' A False result from checkMandatorySegmentdetails ends the save. This is
                        ' the last section check before submission.
                        Exit Sub
                    End If

                    '*** End ***

                End If
                '******** End of Segment Details ********** 
            End If

            ' Only Punch generates a file, and only after every check has passed. If GenerateFile
            ' fails, WaitForm.Instance for "Loading..." is set to False and CallProcedure is never
            ' reached.
            If leoption.Text = "Punch" Then
                If Not GenerateFile() Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    Exit Sub
                End If
            End If

            Dim Message As String = String.Empty
            ' Message is passed to CallProcedure and, on success, is the text shown to the user at
            ' the end. On failure the same WaitForm reset happens, and the code that locks the
            ' panels and updates the menus is skipped.
            If Not CallProcedure(Message) Then
                WaitForm.Instance("Loading...", Nothing) = False
                Exit Sub
            End If
            ' After a successful submit, the option lookup is enabled again and LD_EnableChange is
            ' called with False for each of the twelve detail user controls.
            leoption.Enabled = True
            LD_EnableChange(lousrDpDetails, False)
            LD_EnableChange(lousrClientDetails, False)
            LD_EnableChange(lousraddressDetails, False)
            LD_EnableChange(loUsrcontactDetails, False)
            LD_EnableChange(lousrBankDetails, False)
            LD_EnableChange(lousrproxyDetails, False)
            LD_EnableChange(lousrsegmentdetails, False)
            LD_EnableChange(lousrNomineeDetails, False)
            LD_EnableChange(lousrOtherDetails, False)
            LD_EnableChange(lousrcheckentry, False)
            LD_EnableChange(lousruserdefined, False)
            LD_EnableChange(lousrOtherDetails2, False)
            ' The WaitForm reset comes before the result message, which blocks until the user
            ' closes it.
            WaitForm.Instance("Loading...", Nothing) = False
            ZensatroShowMessage(Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            ' Menu items are handled as late-bound Objects. The item named Save is disabled and
            ' every other item is enabled, and each item's hint is set to its name; the name test
            ' ignores case.
            For Each Menu As Object In Me.brMainMenu.Items
                If Menu.name = "Save" Then
                    Menu.enabled = False
                Else
                    Menu.enabled = True
                End If
                Menu.hint = Menu.name
            Next
        Catch ex As Exception
            ' Every exception from the checks, lookups or submission ends up here, and
            ' CatchOperations receives it together with the form. Nothing the method has already
            ' changed, such as grid flags or ticked checkboxes, is rolled back.
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
