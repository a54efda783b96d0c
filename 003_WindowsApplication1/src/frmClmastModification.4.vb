' Validates a partial change to a client master record and then locks the editing panels. The work
' starts from the option chosen in leoption and from the section check boxes in PanelControl2. The
' click handler runs a fixed series of gates: the radio option, the scheme code lookup, a
' second-login check, the need for at least one ticked section, a confirmation prompt, and a
' search for pending modification requests. For most options it then validates each ticked section
' and calls the authorization and save helpers. The first failed gate shows a message and returns,
' so a later gate can rely on the earlier ones having passed. Option Compare Text makes every =
' and <> on strings below case-insensitive, so "yes" matches "Yes".
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR.Auditlog
Imports TORVEDOR.CommandText

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Handler for the OK command; it returns early on the first failed check. Validation reads the
    ''' user controls (lousrClientDetails, loUsrcontactDetails, lousrDpDetails and others) and the
    ''' cached tables moOtherdetailsdatatable and moaddressconDataTable. It can fill those tables
    ''' through showOtherdetails, ShowsegmentDetails or ShowAddressContactdetails when they are
    ''' still Nothing. When every check passes, chkc produces the message text, the panels are
    ''' disabled, and the main menu is reset.
    ''' </summary>
    Private Sub cmdok_Click()
        ' Any exception raised below goes to the Catch and on to ErrorHandling with this form, and
        ' the handler then ends without reaching chkc. Examples are an empty result table indexed
        ' with Rows(0), a Nothing EditValue turned into a string, or a non-numeric KRA day count.
        Try
            Dim lsSchemeCodeExists As String
            Dim leresult As DialogResult
            Dim i As String
            Dim leproxyexists As Boolean
            Dim objctrl As Object
            Dim leAction As String
            Dim lsfirmid As String
            Dim lsErrmsg As String
            ' An empty option text means no radio choice was made. Nothing else runs until one is
            ' picked, because every later branch is keyed on this text.
            If Me.leoption.Text = "" Then
                Dim lsautho2 As DialogResult = ShowMessageBox("Select radio option", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return
            End If
            ' The scheme code is checked against ccmt07a only when one is typed. A blank code
            ' skips the lookup and passes this gate.
            If lousrOtherDetails.ctxtSchemeCode.Text <> "" Then
                Dim ldtSchemeCode As DataTable = New DataTable
                Dim lssqlquery2 As String = ""
                lssqlquery2 = lssqlquery2 + "select scheme_code from ccmt07a"
                ' Single quotes in the typed code are doubled before being put into the SQL
                ' literal. A code typed as AB'C becomes 'AB''C', so the quote cannot end the
                ' string early. The firm filter uses CurrentFirmNumber as it stands.
                lssqlquery2 = lssqlquery2 & " where scheme_code='" & lousrOtherDetails.ctxtSchemeCode.Text.Trim.Replace("'", "''") & "' and firm_id='" & CurrentFirmNumber & "'"
                ' When CurrentDbSystem equals "38015", Rnd() stores a Single from 0 up to but not
                ' including 1 in the shared CommandText.rno. That value is appended as an extra
                ' ldid condition. The plain query is logged, passed through EncryptSql with the
                ' fixed key argument, and logged again in encrypted form. Other database systems
                ' get the plain text unchanged. Every later query in this handler repeats this
                ' same pattern, and each repeat overwrites CommandText.rno.
                If CommandText.CurrentDbSystem = "38015" Then
                    CommandText.rno = Rnd()
                    lssqlquery2 = lssqlquery2 & " and ldid=" & CommandText.rno
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lssqlquery2)
                    lssqlquery2 = CCMService.Common.CommonCryptoEngine.EncryptSql(lssqlquery2, "ENCRYPTION_KEY_PLACEHOLDER")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lssqlquery2)
                End If
                ' This lookup goes through GetINFO3 with the explicit connection string, provider
                ' and first parameter, and any error text comes back in lsErrmsg. Later lookups
                ' use GetINFO or GetRecord with only the database system.
                ldtSchemeCode = GetINFO3(lssqlquery2, Ldconnstring, Ldprovider, Ldparameters(0), lsErrmsg, CommandText.CurrentDbSystem)
                ' Zero rows means the code is not registered for the current firm. Focus returns
                ' to the scheme code box so the user can correct it before trying again.
                If ldtSchemeCode.Rows.Count = 0 Then
                    Dim ledummyresult As DialogResult = XtraMessageBox.Show("Enter correct Scheme Code", "Alert")
                    lousrOtherDetails.ctxtSchemeCode.Focus()
                    Return
                End If
            End If
            ' Each recognised option passes the option label as the first argument of
            ' checksecondloginflow and an empty string as the second. The variable names are
            ' swapped between branches, but the values line up the same way. A False result stops
            ' the save. Option text outside these six values calls no second-login check at all.
            If Me.leoption.Text = "Authorized Clients" Then
                leAction = "Authorized Clients"
                lsfirmid = ""
                If Not checksecondloginflow(leAction, lsfirmid) Then
                    Return
                End If
            ElseIf Me.leoption.Text = "Unauthorized Clients" Then
                lsfirmid = "Unauthorized Clients"
                leAction = ""
                If Not checksecondloginflow(lsfirmid, leAction) Then
                    Return
                End If
            ElseIf Me.leoption.Text = "Transaction Authorisation Request" Then
                ' "Transaction Authorisation Request" sends the same label as the "Transfer Of
                ' Holdings" branch, so checksecondloginflow cannot tell these two options apart.
                leAction = "Transfer Of Holdings"
                lsfirmid = ""
                If Not checksecondloginflow(leAction, lsfirmid) Then
                    Return
                End If
            ElseIf Me.leoption.Text = "UCC Modification" Then
                lsfirmid = "UCC Modification"
                leAction = ""
                If Not checksecondloginflow(lsfirmid, leAction) Then
                    Return
                End If
            ElseIf Me.leoption.Text = "Transfer Of Holdings" Then
                leAction = "Transfer Of Holdings"
                lsfirmid = ""
                If Not checksecondloginflow(leAction, lsfirmid) Then
                    Return
                End If
            ElseIf Me.leoption.Text = "Financial Audit" Then
                lsfirmid = "Financial Audit"
                leAction = ""
                If Not checksecondloginflow(lsfirmid, leAction) Then
                    Return
                End If
            End If
            ' lsSchemeCodeExists is reset here and then reused as the SQL text buffer for every
            ' later lookup, not only scheme-code ones. Each block clears it before building its
            ' own statement.
            lsSchemeCodeExists = ""
            leproxyexists = False
            ' Only controls placed directly in PanelControl2 are visited, and a check box counts
            ' once it reports Checked. objctrl is an Object, so Checked is resolved at run time.
            For Each objctrl In PanelControl2.Controls
                If objctrl.GetType.FullName = "DevExpress.XtraEditors.CheckEdit" Or objctrl.GetType.FullName = "System.Windows.Forms.CheckBox" Then
                    If objctrl.Checked = True Then
                        leproxyexists = True
                    End If
                End If
            Next
            ' For "Authorized Clients", each check-entry row whose ldid is not DBNull and whose
            ' screen name is CheckEntryDetails goes to checkstockmarginmoneymod. The call gets the
            ' typed scheme code, the firm and the row's ldid converted by Val, which gives 0 for
            ' non-numeric text. The first False ends the save. This runs before the check-box
            ' test, so its messages can appear even when no section is ticked.
            If Me.leoption.Text = "Authorized Clients" Then
                Dim lnSegEntRowCount As Integer
                Dim j As Integer
                lnSegEntRowCount = lousrcheckentry.grvwsslcheckentry.RowCount - 1
                For j = 0 To lnSegEntRowCount
                    ' A row with a DBNull ldid is skipped entirely, so only rows that already
                    ' carry an ldid reach checkstockmarginmoneymod. If the grid has zero rows, the
                    ' loop bound is -1 and the loop does not run.
                    If Not IsDBNull(lousrcheckentry.grvwsslcheckentry.GetRowCellValue(j, "ldid")) Then
                        If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(j, "Colm_ScreenName").ToString.Trim = "CheckEntryDetails" Then
                            If checkstockmarginmoneymod(lousrOtherDetails.ctxtSchemeCode.Text.Trim, CurrentFirmNumber, Val(lousrcheckentry.grvwsslcheckentry.GetRowCellValue(j, "ldid"))) = False Then
                                Return
                            End If
                        End If
                    End If
                Next
            End If
            ' leproxyexists comes from the panel scan above. When no section box is ticked there
            ' is nothing to modify, so the save stops before the confirmation prompt.
            If leproxyexists = False Then
                Dim lsMsgResult1 As DialogResult = ShowMessageBox("Atleast One Check Box should be checked", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return
            End If
            ' The prompt offers Yes, No and Cancel. No and Cancel both end the handler, and any
            ' other result, normally Yes, continues to the pending-request checks.
            leresult = ShowMessageBox("Modify Client Details - Partial", Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, Nothing)
            If leresult = Windows.Forms.DialogResult.No Then
                Return
            ElseIf leresult = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
            ' A user whose type is "DP User" and whose mCucat is "1" may not save the
            ' "Unauthorized Clients" option. The same user class later goes through
            ' ldtsegregationauthorization.
            If CurrentUserType.ToString.Trim = "DP User" And mCucat = "1" Then
                If Me.leoption.Text = "Unauthorized Clients" Then
                    Dim lsMsgDpUser As DialogResult = XtraMessageBox.Show("DP User is not allowed to save this option.", showmessage)
                    Return
                End If
            End If
            ' VB gives And a higher precedence than Or, so this reads as: option is "Transfer Of
            ' Holdings" Or (DP User And mCucat "1"). For example, a DP User with mCucat "1" who
            ' picks "UCC Modification" takes this branch. That user is tested against status
            ' 'Approved' and never reaches the ElseIf that checks 'Authorised'.
            If Me.leoption.Text = "Transfer Of Holdings" Or CurrentUserType.ToString.Trim = "DP User" And mCucat = "1" Then
                lsSchemeCodeExists = ""
                ' Any Clmast_Modification row for this firm, client and transaction whose status
                ' is not 'Approved' counts as a request still in progress. Finding one stops the
                ' save with the "already performed" message.
                lsSchemeCodeExists = "select ldid from Clmast_Modification where firm_id='" & CurrentFirmNumber & "' and clientid=" & CurrentCommonClientNumber & " and transid=" & CurrentTransNumber & " and status <> 'Approved'"
                If CommandText.CurrentDbSystem = "38015" Then
                    CommandText.rno = Rnd()
                    lsSchemeCodeExists = lsSchemeCodeExists & " and ldid=" & CommandText.rno
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                    lsSchemeCodeExists = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSchemeCodeExists, "ENCRYPTION_KEY_PLACEHOLDER")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                End If
                Dim ldtSchemeCode As DataTable
                ldtSchemeCode = GetINFO(lsSchemeCodeExists, CommandText.CurrentDbSystem)
                If ldtSchemeCode.Rows.Count > 0 Then
                    Dim lsautho2 As DialogResult = XtraMessageBox.Show("Transaction is already performed from Authorization Requested level . ", showmessage)
                    Return
                End If
            ElseIf Me.leoption.Text = "Transaction Authorisation Request" Or Me.leoption.Text = "UCC Modification" Then
                lsSchemeCodeExists = ""
                ' For these two options, a pending request is any row whose status is not
                ' 'Authorised'. The query is otherwise the same firm, client and transaction
                ' filter as above.
                lsSchemeCodeExists = "select ldid from Clmast_Modification where firm_id='" & CurrentFirmNumber & "' and clientid=" & CurrentCommonClientNumber & " and transid=" & CurrentTransNumber & " and status <> 'Authorised'"
                If CommandText.CurrentDbSystem = "38015" Then
                    CommandText.rno = Rnd()
                    lsSchemeCodeExists = lsSchemeCodeExists & " and ldid=" & CommandText.rno
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                    lsSchemeCodeExists = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSchemeCodeExists, "ENCRYPTION_KEY_PLACEHOLDER")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                End If
                Dim ldtSchemeCode As DataTable
                ldtSchemeCode = GetINFO(lsSchemeCodeExists, CommandText.CurrentDbSystem)
                If ldtSchemeCode.Rows.Count > 0 Then
                    Dim lsautho2 As DialogResult = XtraMessageBox.Show("Transaction is already performed from Authorization Requested level . ", showmessage)
                    Return
                End If
                lsSchemeCodeExists = ""
                ' A second lookup runs after the first passes. It finds rows already 'Authorised'
                ' whose authorequest is 'REQUE' and reports the transaction as already authorized.
                ' Both lookups must return no rows for the save to continue.
                lsSchemeCodeExists = "select ldid from Clmast_Modification where firm_id='" & CurrentFirmNumber & "' and clientid=" & CurrentCommonClientNumber & " and transid=" & CurrentTransNumber & " and status ='Authorised' and authorequest='REQUE'"
                If CommandText.CurrentDbSystem = "38015" Then
                    CommandText.rno = Rnd()
                    lsSchemeCodeExists = lsSchemeCodeExists & " and ldid=" & CommandText.rno
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                    lsSchemeCodeExists = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSchemeCodeExists, "ENCRYPTION_KEY_PLACEHOLDER")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                End If
                ldtSchemeCode = GetINFO(lsSchemeCodeExists, CommandText.CurrentDbSystem)
                If ldtSchemeCode.Rows.Count > 0 Then
                    Dim lsautho2 As DialogResult = XtraMessageBox.Show("Transaction is already Authorized  . ", showmessage)
                    Return
                End If
            End If
            ' All section-level validation from here to the matching End If runs only when the
            ' option is none of these five. In practice that means "Authorized Clients", or any
            ' other non-empty option text. Because Option Compare Text is in force, "financial
            ' audit" in lower case is also excluded.
            If Me.leoption.Text <> "Transfer Of Holdings" And Me.leoption.Text <> "Financial Audit" And Me.leoption.Text <> "Transaction Authorisation Request" And Me.leoption.Text <> "UCC Modification" And Me.leoption.Text <> "Unauthorized Clients" Then
                ' With an authorization request ticked, three cases are tried in order, and only
                ' the first that applies is enforced. A "No" authorization type with the
                ' "Chargeable" pay category is refused. Otherwise, when SEBI retention is ticked,
                ' retention combined with "Exempted" is refused. Otherwise, a stored authorization
                ' type of "Yes" combined with an on-screen "Exempted" category is refused.
                If chkauthorequest.Checked Then
                    If Me.lousrOtherDetails.leldauthotype.Text.Trim = "No" And lousrOtherDetails.leldclientpaycategory.Text = "Chargeable" Then
                        Dim lsautho2 As DialogResult = XtraMessageBox.Show("Change the Authorization Type to Yes", showmessage)
                        lousrOtherDetails.leldauthotype.Focus()
                        Return
                    ElseIf chkSebiretain.Checked Then
                        If lousrOtherDetails.chkSEBI10000retain.Checked = True And lousrOtherDetails.leldclientpaycategory.Text = "Exempted" Then
                            Dim lsautho2 As DialogResult = XtraMessageBox.Show("Uncheck Sebi 10 Years data retain under other details", showmessage)
                            Return
                        End If
                    ElseIf moOtherdetailsdatatable.Rows(0).Item("ldauthotype").ToString.Trim = "Yes" And lousrOtherDetails.leldclientpaycategory.Text = "Exempted" Then
                        XtraMessageBox.Show("Uncheck Sebi 10 Years data retain under other details", showmessage)
                        Return
                    End If
                End If
                ' The SEBI retention rules check a ticked 10-year retain flag against the
                ' authorization type first and the pay category second. When an authorization
                ' request is ticked, the category comes from the screen. Otherwise it comes from
                ' the stored row 0 of moOtherdetailsdatatable.
                If chkSebiretain.Checked Then
                    If lousrOtherDetails.chkSEBI10000retain.Checked = True And lousrOtherDetails.leldauthotype.Text.Trim = "No" Then
                        Dim lsautho2 As DialogResult = XtraMessageBox.Show("Change the Authorization Type to Yes", showmessage)
                        ' Answering Yes enables and ticks chkauthorequest and moves focus to the
                        ' authorization type. The Return below runs either way, so the user must
                        ' press OK again after the change.
                        If XtraMessageBox.Show("Do you want To open Other Details? ", "Alert", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            chkauthorequest.Enabled = True
                            chkauthorequest.Checked = True
                            lousrOtherDetails.leldauthotype.Focus()
                        End If
                        Return
                    ElseIf chkauthorequest.Checked Then
                        If lousrOtherDetails.chkSEBI10000retain.Checked = True And lousrOtherDetails.leldclientpaycategory.Text = "Exempted" Then
                            Dim lsautho2 As DialogResult = XtraMessageBox.Show("Uncheck Sebi 10 Years data retain under other details", showmessage)
                            Return
                        End If
                    Else
                        ' Without an authorization request in this save, the pay category on
                        ' screen is not part of the change. The check therefore uses the stored
                        ' ldclientpaycategory from row 0.
                        If lousrOtherDetails.chkSEBI10000retain.Checked = True And moOtherdetailsdatatable.Rows(0).Item("ldclientpaycategory").ToString.Trim = "Exempted" Then
                            Dim lsautho2 As DialogResult = XtraMessageBox.Show("Uncheck Sebi 10 Years data retain under other details", showmessage)
                            Return
                        End If
                    End If
                End If
                ' This applies when the online option and execution-based exemption are both
                ' ticked. The segment and other-details data are loaded first if they are still
                ' Nothing, so the grid and table read below are populated.
                If chkOnlineDiet.Checked And lousrOtherDetails.chkExeBased.Checked Then
                    If moSegmentDataGrid Is Nothing Then
                        ShowsegmentDetails()
                    End If
                    If moOtherdetailsdatatable Is Nothing Then
                        showOtherdetails()
                    End If
                    Dim lssebiexists As Boolean
                    lssebiexists = False
                    Dim i5 As Integer
                    Dim lnSegEntRowCount7 As Integer
                    ' Rows are scanned for a segment named "Cash", and the scan stops at the first
                    ' match. For example, rows Equity, Cash, Derivative set lssebiexists to True
                    ' at index 1.
                    lnSegEntRowCount7 = lousrsegmentdetails.grvwsegment.RowCount - 1
                    For i5 = 0 To lnSegEntRowCount7
                        If lousrsegmentdetails.grvwsegment.GetRowCellValue(i5, lousrsegmentdetails.grvwsegment.Columns("Colm_Segment")).ToString.Trim = "Cash" Then
                            lssebiexists = True
                            Exit For
                        End If
                    Next
                    ' Execution-based exemption needs a Cash segment. When one exists, it is still
                    ' refused if the internet trading client field reads "Yes".
                    If (lousrOtherDetails.chkExeBased.CheckState = CheckState.Checked) And lssebiexists = False Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("There is no Cash Segment", "Alert")
                        Return
                    ElseIf (lousrOtherDetails.chkExeBased.CheckState = CheckState.Checked) And (lousrOtherDetails2.ctxtldinternettradingclient.Text.Trim = "Yes") Then
                        Dim lsMsgResult As DialogResult = XtraMessageBox.Show("Do not select Segment entry wise settings for cash segment, while opting for execution based exemption", "Alert")
                        Return
                    End If
                    Dim i6 As Integer
                    Dim lnSegEntRowCount8 As Integer
                    lnSegEntRowCount8 = lousrsegmentdetails.grvwsegment.RowCount - 1
                    ' Any Cash row with Colm_SegProcess "Yes" blocks the save. Segment-wise online
                    ' trading cannot be combined with the exemption ticked above.
                    For i6 = 0 To lnSegEntRowCount8
                        If lousrsegmentdetails.grvwsegment.GetRowCellValue(i6, lousrsegmentdetails.grvwsegment.Columns("Colm_SegProcess")).ToString.Trim = "Yes" And lousrsegmentdetails.grvwsegment.GetRowCellValue(i6, lousrsegmentdetails.grvwsegment.Columns("Colm_Segment")).ToString.Trim = "Cash" Then
                            Dim lsMsgResult As DialogResult = XtraMessageBox.Show("Do not select online trading for segment wise while opting for order based exemption")
                            Return
                        End If
                    Next
                End If
                ' Client detail checks run in a fixed order. An "Others" nationality or occupation
                ' needs its free-text field. Then the KRA fields are checked, and the KRA status
                ' itself goes through the status gate that follows.
                If chkClientDetails.Checked Then
                    If lousrClientDetails.leNationality.Text = "Others" And lousrClientDetails.ctxtNationalityOther.Text.Trim = "" Then
                        Dim lsautho2 As DialogResult = XtraMessageBox.Show("Nationality should not be Blank")
                        Return
                    ElseIf lousrClientDetails.leOccupation.Text = "Others" And lousrClientDetails.ctxtOccupationOther.Text.Trim = "" Then
                        Dim lsautho2 As DialogResult = XtraMessageBox.Show("Occupation should not be Blank")
                        Return
                    End If
                    ' When lestockkaf is "Yes", both the KRA status and the KRA date must be
                    ' filled in. A blank in either one stops the save.
                    If lousrClientDetails.lestockkaf.Text = "Yes" Then
                        If lousrClientDetails.lestockkrastatus.EditValue.ToString.Trim = "" Or lousrClientDetails.ddpstockkradate.Text = "" Then
                            XtraMessageBox.Show("Please Fill All the Three Fields in KRA", "Alert")
                            Return
                        End If
                    End If
                    ' The statuses "Registered", "Rejected" and "To be updated" each stop the save
                    ' with a request to change the status. "Sended" triggers the age check below,
                    ' and any other status passes.
                    If lousrClientDetails.lestockkrastatus.EditValue.ToString.Trim = "Registered" Then
                        Dim lsMsgResult___ As DialogResult = XtraMessageBox.Show("Kra status should not be Register. Please change Kra status", "Alert")
                        Return
                    ElseIf lousrClientDetails.lestockkrastatus.EditValue.ToString.Trim = "Rejected" Then
                        Dim lsMsgResult01 As DialogResult = XtraMessageBox.Show("Kra status should not be Reject. Please change Kra status", "Alert")
                        Return
                    ElseIf lousrClientDetails.lestockkrastatus.EditValue.ToString.Trim = "To be updated" Then
                        XtraMessageBox.Show("Kra status should not be ToBeUpdated. Please change Kra status", "Alert")
                        Return
                    ElseIf lousrClientDetails.lestockkrastatus.EditValue.ToString.Trim = "Sended" Then
                        'added in 1.9.3
                        lsSchemeCodeExists = ""
                        ' The query asks the database for today's date and for the days between
                        ' today and the entered KRA date, which is parsed as dd/mm/yyyy. Quotes in
                        ' the date text are doubled first. A date typed in another format fails
                        ' inside the database call.
                        lsSchemeCodeExists = lsSchemeCodeExists & "select to_date (sysdate) , TRUNC(SYSDATE) - to_date('" & lousrClientDetails.ddpstockkradate.Text.Trim.Replace("'", "''") & "','dd/mm/yyyy') from Dual"
                        If CommandText.CurrentDbSystem = "38015" Then
                            CommandText.rno = Rnd()
                            lsSchemeCodeExists = lsSchemeCodeExists & " and ldid=" & CommandText.rno
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                            lsSchemeCodeExists = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSchemeCodeExists, "ENCRYPTION_KEY_PLACEHOLDER")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                        End If
                        Dim lsKrastatuscheck1 As String = GetRecord(lsSchemeCodeExists, CInt(CommandText.CurrentDbSystem))
                        ' GetRecord returns text that is converted with Convert.ToInt32. A value
                        ' above 30 stops the save, so a KRA date exactly 30 days old passes and
                        ' one 31 days old is refused. Text that is not numeric raises an
                        ' exception, which goes to the Catch.
                        If Convert.ToInt32(lsKrastatuscheck1) > 30 Then
                            Dim lsMsgResultKra As DialogResult = XtraMessageBox.Show("Date is Greater than 30 days.Change the Kra status", "Alert")
                            Return
                        End If
                    End If
                End If
                'Contact details checking
                If chkContactDetails.Checked Then
                    ' The mobile and email values are read from AccessibleDescription, not from
                    ' Text. "SelectMob" and "SelEmail" mark a field as not chosen. A real,
                    ' non-empty value must have a relation selected before anything else is
                    ' checked.
                    If loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim <> "SelectMob" Then
                        If loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim <> "" And loUsrcontactDetails.leMobileRelation.Text.Trim = "" Then
                            Dim LsMessage As DialogResult = XtraMessageBox.Show("Select relation with mobile number", showmessage)
                            Dim bnMsgFocus1 As Boolean
                            bnMsgFocus1 = loUsrcontactDetails.leMobileRelation.Focus
                            Return
                        End If
                    End If
                    If loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim <> "SelEmail" Then
                        If loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim <> "" And loUsrcontactDetails.leEmailRelation.Text.Trim = "" Then
                            Dim LsMessage As DialogResult = XtraMessageBox.Show("Select relation with email id", showmessage)
                            loUsrcontactDetails.leEmailRelation.Focus()
                            Return
                        End If
                    End If
                    ' If either a real email or a real mobile is present, the family flag must be
                    ' ticked. An example is mobile 9000000000 with email left as "SelEmail".
                    If (loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim <> "SelEmail" And loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim <> "") Or (loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim <> "SelectMob" And loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim <> "") Then
                        If Not loUsrcontactDetails.chkFamilyFlag.Checked Then
                            Dim LsMessage As DialogResult = XtraMessageBox.Show("Make family as Yes", showmessage)
                            Dim bnMsgFocus2 As Boolean
                            bnMsgFocus2 = loUsrcontactDetails.chkFamilyFlag.Focus
                            Return
                        End If
                    End If
                    ' mobileno duplicate check
                    If loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim <> "" And loUsrcontactDetails.leMobileRelation.Text.Trim = "Self" Then
                        ' When the mobile's relation is "Self", ccmt07a is searched for the same
                        ' mobile number recorded as 'Self' under a different Client_ID. The
                        ' client's own row is excluded by the Client_ID <> condition.
                        lsSchemeCodeExists = ""
                        lsSchemeCodeExists = "Select scheme_code, mobile_no,relation"
                        lsSchemeCodeExists += " from ccmt07a"
                        lsSchemeCodeExists += " where"
                        lsSchemeCodeExists = lsSchemeCodeExists & " mobile_no='" & loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim.Replace("'", "''") & "' and relation='Self' and Client_ID <> " & CurrentCommonClientNumber
                        If CommandText.CurrentDbSystem = "38015" Then
                            CommandText.rno = Rnd()
                            lsSchemeCodeExists = lsSchemeCodeExists & " and ldid=" & CommandText.rno
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                            lsSchemeCodeExists = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSchemeCodeExists, "ENCRYPTION_KEY_PLACEHOLDER")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                        End If
                        Dim ldsimcard As DataTable
                        ldsimcard = GetINFO(lsSchemeCodeExists, CommandText.CurrentDbSystem)
                        ' Any match means another client already holds this mobile number as
                        ' primary. The first matching number is shown in the message and focus
                        ' goes back to the relation field.
                        If (ldsimcard.Rows.Count > 0) Then
                            Dim lsMessage As DialogResult = XtraMessageBox.Show("The mobile no " & ldsimcard.Rows(0).Item("mobile_no").ToString.Trim & " given by you is already exists in the database as primary. Please verify your entry! ")
                            Dim bnMsgFocus As Boolean
                            bnMsgFocus = loUsrcontactDetails.leMobileRelation.Focus
                            Return
                        End If
                    End If
                    ' email id duplicate check
                    If loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim <> "" And loUsrcontactDetails.leEmailRelation.Text.Trim = "Self" Then
                        lsSchemeCodeExists = ""
                        lsSchemeCodeExists = "Select scheme_code, email_id,relation"
                        lsSchemeCodeExists += " from ccmt07a"
                        lsSchemeCodeExists += " where"
                        ' The email duplicate check mirrors the mobile one. It looks for the same
                        ' email_id recorded as 'Self' on any other client, with quotes in the
                        ' email doubled first.
                        lsSchemeCodeExists = lsSchemeCodeExists & " email_id='" & loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim.Replace("'", "''") & "' and relation='Self' and Client_ID <> " & CurrentCommonClientNumber
                        If CommandText.CurrentDbSystem = "38015" Then
                            CommandText.rno = Rnd()
                            lsSchemeCodeExists = lsSchemeCodeExists & " and ldid=" & CommandText.rno
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                            lsSchemeCodeExists = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSchemeCodeExists, "ENCRYPTION_KEY_PLACEHOLDER")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                        End If
                        Dim ldsimcard As DataTable
                        ldsimcard = GetINFO(lsSchemeCodeExists, CommandText.CurrentDbSystem)
                        If (ldsimcard.Rows.Count > 0) Then
                            Dim lsMessage As DialogResult = XtraMessageBox.Show("The email " & ldsimcard.Rows(0).Item("email_id").ToString.Trim & " given by you is already exists in the database as primary. Please verify your entry! ")
                            Dim bnMsgFocus As Boolean
                            bnMsgFocus = loUsrcontactDetails.leEmailRelation.Focus
                            Return
                        End If
                    End If
                    If loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim <> "SelEmail" And loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim <> "SelectMob" And loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim <> "" And loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim <> "" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "Both"
                        loUsrcontactDetails.leTypeOfServices.Text = "Both"
                    ElseIf loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "SelEmail" And loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "SelectMob" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "None"
                        loUsrcontactDetails.leTypeOfServices.Text = "None"
                    ElseIf loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "" And loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "None"
                        loUsrcontactDetails.leTypeOfServices.Text = "None"
                    ElseIf loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "SelEmail" And loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim <> "" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "Mobile"
                        loUsrcontactDetails.leTypeOfServices.Text = "Mobile"
                    ElseIf loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "" And loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim <> "" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "Mobile"
                        loUsrcontactDetails.leTypeOfServices.Text = "Mobile"
                    ElseIf loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim <> "" And loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "SelectMob" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "Email"
                        loUsrcontactDetails.leTypeOfServices.Text = "Email"
                    ElseIf loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim <> "" And loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "" Then
                        loUsrcontactDetails.leTypeOfServices.EditValue = "Email"
                        loUsrcontactDetails.leTypeOfServices.Text = "Email"
                    End If
                End If
                ' The contact requirement applies only when the status is being switched to
                ' "Active" from a stored status that is not "Active". A client that is already
                ' active passes, whatever contact data it has.
                If chkclstatus.Checked = True Then
                    If lousrOtherDetails.leldclientstatus.EditValue = "Active" And moOtherdetailsdatatable.Rows(0).Item("ldclientstatus").ToString.Trim <> "Active" Then
                        If chkContactDetails.Checked Then
                            If loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim = "" Or loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim = "" Or loUsrcontactDetails.leMobileRelation.EditValue.ToString.Trim = "" Or loUsrcontactDetails.leEmailRelation.EditValue.ToString.Trim = "" Then
                                Dim LsMessage As DialogResult = XtraMessageBox.Show("Client status can not be changed to active unless side of contact details have a primary mobile and primary email id . ", showmessage)
                                Return
                            End If
                        Else
                            ' If the contact section is not being edited, the stored contact table
                            ' is loaded on demand. Its row 0 must then carry a mobile, an email
                            ' and both relations.
                            If moaddressconDataTable Is Nothing Then
                                ShowAddressContactdetails()
                            End If
                            If moaddressconDataTable.Rows(0).Item("ldmobile").ToString.Trim = "" Or moaddressconDataTable.Rows(0).Item("ldemailid").ToString.Trim = "" Or moaddressconDataTable.Rows(0).Item("lemobilerelation").ToString.Trim = "" Or moaddressconDataTable.Rows(0).Item("leemailrelation").ToString.Trim = "" Then
                                Dim LsMessage As DialogResult = XtraMessageBox.Show("Client status can not be changed to active unless side of contact details have a primary mobile and primary email id . ", showmessage)
                                ' Answering Yes enables and ticks chkClientDetails before
                                ' returning. Both answers end the handler without saving.
                                If XtraMessageBox.Show("Do you want To open the Contact Details tab now?", showmessage, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    chkClientDetails.Enabled = True
                                    chkClientDetails.Checked = True
                                    Return
                                End If
                                Return
                            End If
                        End If
                    End If
                End If
                ' Nominee fields are checked in a fixed order, and only the first missing one is
                ' reported. A ticked minor flag adds the guardian checks, which run only after the
                ' name, relation, address and date of birth have passed.
                If chkNomineeDetails.Checked Then
                    If lousrNomineeDetails.ctxtNomName.Text.Trim = "" Then
                        XtraMessageBox.Show("Enter Nominee Name ", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrNomineeDetails.ctxtNomName.Focus
                        Return
                    ElseIf lousrNomineeDetails.ctxtNomRelation.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter Relation of Nominee ", showmessage)
                        lousrNomineeDetails.ctxtNomRelation.Focus()
                        Return
                    ElseIf lousrNomineeDetails.ctxtNomAdd1.Text.Trim = "" Or lousrNomineeDetails.ctxtNomCity.Text = "" Or lousrNomineeDetails.ctxtNomCountry.Text = "" Or lousrNomineeDetails.lenomstate.EditValue = "" Or lousrNomineeDetails.ntxtNomPinCode.Text = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Address is not given properly ", showmessage)
                        lousrNomineeDetails.ctxtNomName.Focus()
                        Return
                    ElseIf lousrNomineeDetails.ddpNomDOB.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter Date of Birth ", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrNomineeDetails.ctxtNomRelation.Focus
                        Return
                    ElseIf lousrNomineeDetails.chkIsMinor.CheckState = CheckState.Checked Then
                        If lousrNomineeDetails.ctxtGuarName.Text.Trim = "" Then
                            Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter Guardian Name ", showmessage)
                            Dim bnMsgFocus As Boolean
                            bnMsgFocus = lousrNomineeDetails.ctxtGuarName.Focus
                            Return
                        ElseIf lousrNomineeDetails.ctxtGuarPan.Text.Trim = "" Then
                            Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter Guardian Pan No. ", showmessage)
                            Dim bnMsgFocus As Boolean
                            bnMsgFocus = lousrNomineeDetails.ctxtGuarPan.Focus
                            Return
                        ElseIf lousrNomineeDetails.ctxtGuarRelation.Text.Trim = "" Then
                            XtraMessageBox.Show("Enter relation with Guardian ", showmessage)
                            Dim bnMsgFocus As Boolean
                            bnMsgFocus = lousrNomineeDetails.ctxtGuarRelation.Focus
                            Return
                        ElseIf lousrNomineeDetails.ctxtGuarAdd1.Text.Trim = "" Then
                            Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter Guardian Address ", showmessage)
                            Dim bnMsgFocus As Boolean
                            bnMsgFocus = lousrNomineeDetails.ctxtGuarAdd1.Focus
                            Return
                        ElseIf lousrNomineeDetails.ddpGuarDOB.Text.Trim = "" Then
                            Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter Guardian Date Of Birth ", showmessage)
                            Dim bnMsgFocus As Boolean
                            bnMsgFocus = lousrNomineeDetails.ddpGuarDOB.Focus
                            Return
                        ElseIf lousrNomineeDetails.ntxtGuarMobNo.Text.Trim = "" Then
                            Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter Guardian Mobile No. ", showmessage)
                            Dim bnMsgFocus As Boolean
                            bnMsgFocus = lousrNomineeDetails.ntxtGuarMobNo.Focus
                            Return
                        End If
                    End If
                End If
                'proxy
                If chkProxyDetails.Checked Then
                    ' Proxy fields are validated one by one, and focus moves to the first empty
                    ' field. Once all pass, the check-entry grid must hold at least one row, since
                    ' the proxy change needs an associated charge.
                    If lousrproxyDetails.ctxtproxyrefno.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter Reference No.", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrproxyDetails.ctxtproxyrefno.Focus
                        Return
                    ElseIf lousrproxyDetails.ctxtproxyname.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter proxy name", showmessage)
                        lousrproxyDetails.ctxtproxyname.Focus()
                        Return
                    ElseIf lousrproxyDetails.leProxyRelation.Text.Trim = "" Then
                        XtraMessageBox.Show("select relation with proxy", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrproxyDetails.leProxyRelation.Focus
                        Return
                    ElseIf lousrproxyDetails.ctxtproxycontact.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter contact no of proxy", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrproxyDetails.ctxtproxycontact.Focus
                        Return
                    ElseIf lousrproxyDetails.leproxygender.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Select gender of proxy", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrproxyDetails.leproxygender.Focus
                        Return
                    ElseIf lousrproxyDetails.ddpproxydob.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Select DOB of proxy", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrproxyDetails.ddpproxydob.Focus
                        Return
                    ElseIf lousrproxyDetails.leproxygender.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Select gender of proxy", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrproxyDetails.leproxygender.Focus
                        Return
                    ElseIf lousrproxyDetails.ctxtproxypan.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter proxy pan no", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrproxyDetails.ctxtproxypan.Focus
                        Return
                    ElseIf lousrproxyDetails.ctxtproxyaddress1.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter address1 of proxy", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrproxyDetails.ctxtproxyaddress1.Focus
                        Return
                    ElseIf lousrproxyDetails.ctxtproxyaddress2.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter address2 of proxy", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrproxyDetails.ctxtproxyaddress2.Focus
                        Return
                    ElseIf lousrproxyDetails.ctxtproxyaddress3.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter address3 of proxy", showmessage)
                        lousrproxyDetails.ctxtproxyaddress3.Focus()
                        Return
                    ElseIf lousrproxyDetails.ctxtproxycity.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter city of proxy", showmessage)
                        lousrproxyDetails.ctxtproxycity.Focus()
                        Return
                    ElseIf lousrproxyDetails.leproxystate.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Select state of proxy", showmessage)
                        lousrproxyDetails.leproxystate.Focus()
                        Return
                    ElseIf lousrproxyDetails.ctxtproxypin.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter pin code of proxy", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrproxyDetails.ctxtproxypin.Focus
                        Return
                    ElseIf lousrproxyDetails.ctxtproxycountry.Text.Trim = "" Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter country of proxy", showmessage)
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrproxyDetails.ctxtproxycountry.Focus
                        Return
                    ElseIf lousrcheckentry.grvwsslcheckentry.RowCount = 0 Then
                        XtraMessageBox.Show("Atleast enter one charges", showmessage)
                        Return
                    End If
                    ' setChargesamount runs before the charge rows are read. The same call is made
                    ' before the margin-trading and low-financial checks below.
                    Dim ldtcharges = setChargesamount()
                    Dim lnSegEntRowCount3 As Integer
                    Dim c3 As Integer
                    lnSegEntRowCount3 = lousrcheckentry.grvwsslcheckentry.RowCount - 1
                    For c3 = 0 To lnSegEntRowCount3
                        If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "Colm_ScreenName").ToString.Trim = "PoaChargeDetails" Then
                            If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "rdoAdd").ToString.Trim <> "True" Then
                                ' A PoaChargeDetails row whose rdoAdd is not "True" is treated as
                                ' incomplete when its strategy is "Edit" or when any of the
                                ' frequency, amount, start date, amount-charge or charge group
                                ' cells is blank. One incomplete row stops the save.
                                If (lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "Colm_Strategy").ToString.Trim = "Edit") Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ccdColm_MaiFrequency").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ccdColm_amount").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ccdColm_FrStartDate").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ld_AmountCharge").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ColmPOAdpChargeGrp").ToString.Trim = "" Then
                                    XtraMessageBox.Show("New row is added for Charge  " & lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "Colm_ScreenName") & " but data not added. Enter all the values ", "Alert")
                                    Return
                                End If
                            End If
                        End If
                    Next
                End If
                ' The margin-trading charge check runs only when the margin trading flag in other
                ' details is also ticked. It applies the same completeness rule to rows whose
                ' screen name is MarginTradingDetailsFrm.
                If chkMarginTrading.Checked Then
                    setChargesamount()
                    If lousrOtherDetails.chkMargintrading.Checked Then
                        Dim lnSegEntRowCount3 As Integer
                        Dim c3 As Integer
                        lnSegEntRowCount3 = lousrcheckentry.grvwsslcheckentry.RowCount - 1
                        For c3 = 0 To lnSegEntRowCount3
                            If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "Colm_ScreenName").ToString.Trim = "MarginTradingDetailsFrm" Then
                                If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "rdoAdd").ToString.Trim <> "True" Then
                                    If (lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "Colm_Strategy").ToString.Trim = "Edit") Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ccdColm_MaiFrequency").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ccdColm_amount").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ccdColm_FrStartDate").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ld_AmountCharge").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ColmPOAdpChargeGrp").ToString.Trim = "" Then
                                        Dim lsMsgResult = XtraMessageBox.Show("New row is added for Charge  " & lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "Colm_ScreenName") & " but data not added. Enter all the values ", showmessage)
                                        Return
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
                Dim dummyvar___ As String
                dummyvar___ = ""
                If chkSchemecode.Checked Then
                    ' lnminamount is copied into dummyvar___ once, before the loop, and controls
                    ' how CheckEntryDetails rows with rdoAdd "True" are judged below.
                    dummyvar___ = lnminamount
                    Dim lnSegEntRowCount3 As Integer
                    Dim c3 As Integer
                    lnSegEntRowCount3 = lousrcheckentry.grvwsslcheckentry.RowCount - 1
                    For c3 = 0 To lnSegEntRowCount3
                        If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "Colm_ScreenName").ToString.Trim = "CheckEntryDetails" Then
                            ' A row not marked rdoAdd "True" gets the usual completeness rule. A
                            ' row marked "True" is refused unless lnminamount reads "Edit",
                            ' compared case-insensitively under Option Compare Text.
                            If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "rdoAdd").ToString.Trim <> "True" Then
                                If (lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "Colm_Strategy").ToString.Trim = "Edit") Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ccdColm_MaiFrequency").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ccdColm_amount").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ccdColm_FrStartDate").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ld_AmountCharge").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "ColmPOAdpChargeGrp").ToString.Trim = "" Then
                                    XtraMessageBox.Show("New row is added for Charge  " & lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "Colm_ScreenName") & " but data not added. Enter all the values ", showmessage)
                                    Return
                                End If
                            Else
                                If dummyvar___ <> "Edit" Then
                                    Dim lsMsgResult = XtraMessageBox.Show("New row has added for Account Level  " & lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c3, "Colm_ScreenName") & ", but data not added. Enter all the values ", showmessage)
                                    Return
                                End If
                            End If
                        End If
                    Next
                End If
                ' The co-parcener check examines only rows 0 and 1 of the director grid, because
                ' the loop stops once lnSlno10 reaches 2. In each row, every listed director
                ' column must hold a value other than DBNull.
                If chkkraCoparcener.Checked Then
                    Dim lnSlno10 As Integer
                    lnSlno10 = 0
                    Dim columnCount10 As Integer
                    Do
                        For columnCount10 = 0 To lousrOtherDetails2.grvwkradirector.Columns.Count - 1
                            If lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirName" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirPan" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirDOB" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_FatherSpouseName" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_Gender" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_MarriedStatus" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_Occupation" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirAdd1" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirAdd2" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirAdd3" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirCity" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirState" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirCountry" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirPinCode" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirEmail" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirMobile" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirNationality" Or
                                lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString = "Colm_DirRelation" Then
                                ' Only DBNull counts as blank here. An empty string passes, and
                                ' only columns whose FieldName is in the list above are checked.
                                If IsDBNull(lousrOtherDetails2.grvwkradirector.GetRowCellValue(lnSlno10, lousrOtherDetails2.grvwkradirector.Columns(columnCount10).FieldName.ToString)) Then
                                    Dim lnStrName As String
                                    lnStrName = ""
                                    lnStrName = lousrOtherDetails2.grvwkradirector.Columns(columnCount10).Caption.ToString.Trim
                                    ' The column caption, not the field name, appears in the
                                    ' message. The first blank cell found stops the whole check.
                                    Dim LsMessage As DialogResult = XtraMessageBox.Show(Chr(13) & " First Name   :" & lnStrName & Chr(13) & " can not be blank.", showmessage)
                                    Dim bnMsgFocus3 As Boolean
                                    bnMsgFocus3 = lousrOtherDetails2.grvwkradirector.Focus
                                    Return
                                End If
                            End If
                        Next
                        lnSlno10 = lnSlno10 + 1
                    Loop While lnSlno10 <= 1
                End If
                If chkAddressDetails.Checked Then
                    ' GST is validated only when a number is typed. checkgstno judges the format
                    ' first, and only then is the embedded PAN compared.
                    If lousraddressDetails.ctxtGstNumber.Text.Trim <> "" Then
                        Dim chk As Boolean = checkgstno(lousraddressDetails.ctxtGstNumber.Text.ToString.Trim)
                        If chk = False Then
                            XtraMessageBox.Show("GST No is Invalid. Kindly Enter a Valid GST No.", "Alert")
                            Dim bnMsgFocus As Boolean
                            bnMsgFocus = lousraddressDetails.ctxtGstNumber.Focus
                            Return
                        End If
                        Dim lspannumber As String = ""
                        ' The PAN comes from the client details control's AccessibleDescription
                        ' and falls back to lcpannumber when that is blank.
                        If lousrClientDetails.ctxtPanNumber.Properties.AccessibleDescription.Trim = "" Then
                            lspannumber = lcpannumber
                        Else
                            lspannumber = lousrClientDetails.ctxtPanNumber.Properties.AccessibleDescription.Trim
                        End If

                        ' Characters 3 to 12 of the GST value must equal the PAN. For example, GST
                        ' 27ABCDE1234F1Z5 yields ABCDE1234F. A stored value shorter than 12
                        ' characters makes Substring throw, which goes to the Catch.
                        If lousraddressDetails.ctxtGstNumber.Properties.AccessibleDescription.Trim.Substring(2, 10) <> lspannumber Then
                            Dim lsMsgResultgst As DialogResult = XtraMessageBox.Show("GST No is Invalid. Kindly the Enter correct No.", "Alert")
                            Dim bnMsgFocus As Boolean
                            bnMsgFocus = lousraddressDetails.ctxtGstNumber.Focus
                            Return
                        End If
                    End If
                    If lousraddressDetails.leServiceState.Text.Trim <> "" Then
                        Dim lnGstState As String
                        lnGstState = "0"
                        lsSchemeCodeExists = ""
                        ' The GST code is looked up in CMMBSTATE_Mast by state description. Rows
                        ' for the current firm and for firm 'CCM00000' are both accepted, and
                        ' country code is fixed at '91'.
                        lsSchemeCodeExists = "Select Gst from CMMBSTATE_Mast where (firm_id in (" & "'" & "" & CurrentFirmNumber & "'" & "," & "'" & "CCM00000" & "'" & ") and Countrycode='" & "91" & "')" & " and Description='" & lousraddressDetails.leServiceState.Text.Trim.Replace("'", "''") & "'"
                        If CommandText.CurrentDbSystem = "38015" Then
                            CommandText.rno = Rnd()
                            lsSchemeCodeExists = lsSchemeCodeExists & " and ldid=" & CommandText.rno
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                            lsSchemeCodeExists = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSchemeCodeExists, "ENCRYPTION_KEY_PLACEHOLDER")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                        End If
                        lnGstState = GetRecord(lsSchemeCodeExists, CInt(CommandText.CurrentDbSystem))
                        ' An empty result means the chosen service state has no GST entry in the
                        ' master, and the save stops.
                        If Trim(lnGstState) = "" Then
                            Dim LsMessage As DialogResult = XtraMessageBox.Show("There is no GST for Selected state", "Alert")
                            Return
                        End If
                    End If
                End If
                'logic for dpdetails starts here
                Dim flg3 As Integer '1.9.3
                ' flg3 becomes 1 when any DP row is marked primary. The check after the loops
                ' requires that to happen.
                flg3 = 0 '1.9.3
                If chkDpDetails.Checked Then
                    ' CloseEditor and ValidateEditor push any cell still being edited into the
                    ' grid's data, so the GetRowCellValue reads below see the user's last entry.
                    lousrDpDetails.grVwdpdetails.CloseEditor()
                    Dim blnValidate As Boolean
                    blnValidate = lousrDpDetails.grVwdpdetails.ValidateEditor()
                    Dim icount3 As Integer
                    Dim oddindex As Integer
                    Dim icount2 As Integer
                    Dim count4 As Integer
                    ' An active DP needs both sltype and the SEBI registration number, and each
                    ' row is checked. The same loop records whether any row is primary.
                    For icount3 = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        If (lousrDpDetails.grVwdpdetails.GetRowCellValue(icount3, "Active")).ToString = "Yes" Then
                            If (lousrDpDetails.grVwdpdetails.GetRowCellValue(icount3, "sltype")).ToString.Trim = "" Or (lousrDpDetails.grVwdpdetails.GetRowCellValue(icount3, "lsSebiRegno")).ToString.Trim = "" Then
                                Dim LsMessage As DialogResult = XtraMessageBox.Show("Sebi reg no can not be blank", showmessage)
                                Return
                            End If
                        End If
                        If (lousrDpDetails.grVwdpdetails.GetRowCellValue(icount3, "ldprimary")).ToString.Trim = "Yes" Then
                            flg3 = 1 '1.9.3
                        End If
                    Next
                    Dim lsUnhold As String
                    lsUnhold = "No"
                    ' lsUnhold is "Yes" when any row's steady-state flag is "Yes" at this point,
                    ' before those flags are rewritten further down. It is passed to CheckSebi and
                    ' later decides whether the low-financial charges are checked.
                    For oddindex = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        If (lousrDpDetails.grVwdpdetails.GetRowCellValue(oddindex, "ldstdppid")).ToString.Trim = "Yes" Then
                            lsUnhold = "Yes"
                            Exit For
                        End If
                    Next
                    CheckSebi(lsUnhold)
                    If flg3 = 0 Then '1.9.3
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("At least one DP should be given as primary ", showmessage)
                        Return
                    End If
                    Dim errormsg As String
                    errormsg = ""

                    ' The primary flags are joined into a string such as "NoYesNo". InStr then
                    ' looks for "Yes" in it, which is a second way of requiring at least one
                    ' primary DP.
                    For count4 = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        If lousrDpDetails.grVwdpdetails.GetRowCellValue(count4, "ldprimary").ToString.Trim = "Yes" Then
                            errormsg = errormsg & "Yes"
                        Else
                            errormsg = errormsg & "No"
                        End If
                    Next
                    If InStr(errormsg, "Yes", CompareMethod.Text) = 0 Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("One DP should be given as primary", showmessage)
                        Return
                    End If
                    'Code to check wthr all the rows of Active column contains No and Primary column contains Yes

                    For oddindex = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        ' A row that is both active and primary is refused, so the primary DP must
                        ' be one whose Active value is not "Yes".
                        If (lousrDpDetails.grVwdpdetails.GetRowCellValue(oddindex, "Active")).ToString.Trim = "Yes" And (lousrDpDetails.grVwdpdetails.GetRowCellValue(oddindex, "ldprimary")).ToString.Trim = "Yes" Then
                            Dim LsMessage As DialogResult = XtraMessageBox.Show("For a client active dp can not be made as primary, please set the primary flag into no in the active dp whose primary flag is Yes ", showmessage)
                            Return
                        End If
                    Next
                    For icount2 = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        ' A primary row must carry a DP ID that is neither blank nor "0".
                        If ((lousrDpDetails.grVwdpdetails.GetRowCellValue(icount2, "DP ID")).ToString.Trim = "" Or (lousrDpDetails.grVwdpdetails.GetRowCellValue(icount2, "DP ID")).ToString.Trim = "0") And (lousrDpDetails.grVwdpdetails.GetRowCellValue(icount2, "ldprimary")).ToString.Trim = "Yes" Then
                            XtraMessageBox.Show("DP ID Can not be  blank", showmessage)
                            Return
                        End If
                    Next
                    ' After RefreshData, each non-primary row's steady-state flag is overwritten
                    ' from its Active value. An active row becomes "No" and any other row becomes
                    ' "Yes". The primary row keeps its flag.
                    lousrDpDetails.grVwdpdetails.RefreshData()
                    For oddindex = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        If (lousrDpDetails.grVwdpdetails.GetRowCellValue(oddindex, "ldprimary")).ToString.Trim <> "Yes" Then
                            If (lousrDpDetails.grVwdpdetails.GetRowCellValue(oddindex, "Active")).ToString.Trim = "Yes" Then
                                lousrDpDetails.grVwdpdetails.SetRowCellValue(oddindex, "ldstdppid", "No")
                            Else
                                lousrDpDetails.grVwdpdetails.SetRowCellValue(oddindex, "ldstdppid", "Yes")

                            End If
                        End If
                    Next

                    ' The non-primary rows are counted by their steady-state flag. Because the
                    ' flags were just derived from Active, the two counts are both non-zero
                    ' whenever non-primary rows mix active and inactive DPs. For example, one
                    ' active and one inactive non-primary row give counts of 1 and 1 and stop the
                    ' save.
                    Dim lssteadystate As Integer
                    Dim lssteadystate2 As Integer
                    lssteadystate = 0
                    lssteadystate2 = 0
                    For oddindex = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        If (lousrDpDetails.grVwdpdetails.GetRowCellValue(oddindex, "ldprimary")).ToString.Trim <> "Yes" Then
                            If (lousrDpDetails.grVwdpdetails.GetRowCellValue(oddindex, "ldstdppid")).ToString.Trim = "Yes" Then
                                lssteadystate = lssteadystate + 1
                            Else

                                lssteadystate2 = lssteadystate2 + 1
                            End If
                        End If
                    Next
                    If lssteadystate <> 0 And lssteadystate2 <> 0 Then
                        Dim LsMessage As DialogResult = XtraMessageBox.Show("For active dp please make Stead State yes and For not active dp please make Stead State No", showmessage)
                        Return
                    End If
                    ' The low-financial charge rows are checked only when the check-entry section
                    ' is ticked and some DP had a steady-state flag of "Yes" before the rewrite.
                    If Me.chkCheckEntry.Checked And lsUnhold = "Yes" Then
                        setChargesamount()
                        Dim lnSegEntRowCount4 As Integer
                        Dim c4 As Integer
                        lnSegEntRowCount4 = Me.lousrcheckentry.grvwsslcheckentry.RowCount - 1
                        For c4 = 0 To lnSegEntRowCount4
                            If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c4, "Colm_ScreenName").ToString.Trim = "CheckEntryDetailsLowFinancialDet" Then
                                ' Rows whose strategy is "deleted" are skipped. Every other
                                ' CheckEntryDetailsLowFinancialDet row must pass the same
                                ' completeness rule used for the other charge screens.
                                If (lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c4, "Colm_Strategy").ToString.Trim <> "deleted") Then
                                    If (lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c4, "Colm_Strategy").ToString.Trim = "Edit") Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c4, "ccdColm_MaiFrequency").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c4, "ccdColm_amount").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c4, "ccdColm_FrStartDate").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c4, "ld_AmountCharge").ToString.Trim = "" Or lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c4, "ColmPOAdpChargeGrp").ToString.Trim = "" Then
                                        Dim lsMsgResult = XtraMessageBox.Show("New row is added for Charge  " & lousrcheckentry.grvwsslcheckentry.GetRowCellValue(c4, "Colm_ScreenName") & " but data not added. Enter all the values ", showmessage)
                                        Return
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
                ' Only rows with an account number are checked. A non-empty ld_micrcode must be
                ' exactly 9 characters, and a non-empty ld_IfseCode exactly 11. Blank codes pass.
                If chkbankdetails.Checked Then
                    ' Each bank row is checked separately, and the first wrong code length found
                    ' stops the save.
                    Dim ibanl As Integer
                    For ibanl = 0 To lousrBankDetails.grvwldbankdetails.RowCount - 1
                        If (lousrBankDetails.grvwldbankdetails.GetRowCellValue(ibanl, "Colm_BankAcNo")).ToString.Trim <> "" Then
                            If ((lousrBankDetails.grvwldbankdetails.GetRowCellValue(ibanl, "ld_micrcode")).ToString.Trim.Length > 0) Then
                                If ((lousrBankDetails.grvwldbankdetails.GetRowCellValue(ibanl, "ld_micrcode")).ToString.Trim.Length <> 9) Then
                                    Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter Correct Micr Code", "Micr Code")
                                    Return
                                End If
                            End If
                        End If
                        If (lousrBankDetails.grvwldbankdetails.GetRowCellValue(ibanl, "Colm_BankAcNo")).ToString.Trim <> "" Then
                            If ((lousrBankDetails.grvwldbankdetails.GetRowCellValue(ibanl, "ld_IfseCode")).ToString.Trim.Length > 0) Then
                                If ((lousrBankDetails.grvwldbankdetails.GetRowCellValue(ibanl, "ld_IfseCode")).ToString.Trim.Length <> 11) Then
                                    Dim LsMessage As DialogResult = XtraMessageBox.Show("Enter Correct Ifse Code", "Ifse Code")
                                    Return
                                End If
                            End If
                        End If
                    Next
                End If
                ' This message is informational only. The handler continues, so the location
                ' change itself is left to the Save button.
                If Me.chkLocationChange.Checked And Me.leoption.Text = "UCC Modification" Then
                    Dim lsLocationMsg As DialogResult = XtraMessageBox.Show("Please click Save Button to Change Location", showmessage)
                End If
                If Me.chkInternetTrading.Checked Then
                    lsSchemeCodeExists = ""
                    ' The internet id from row 0 of ClClientLogBack_Level becomes the table_code
                    ' for the ccmt03a lookup. The client must therefore already have a log-back
                    ' row, or indexing Rows(0) raises an exception that goes to the Catch.
                    lsSchemeCodeExists = "select ldinternetid, ldstrategy from ClClientLogBack_Level where clientid=" & CurrentCommonClientNumber
                    If CommandText.CurrentDbSystem = "38015" Then
                        CommandText.rno = Rnd()
                        lsSchemeCodeExists = lsSchemeCodeExists & " and ldid=" & CommandText.rno
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                        lsSchemeCodeExists = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSchemeCodeExists, "ENCRYPTION_KEY_PLACEHOLDER")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                    End If
                    Dim lsinternetCode As DataTable = GetINFO(lsSchemeCodeExists, CommandText.CurrentDbSystem)
                    Dim lsinternetCode2 As String
                    lsinternetCode2 = lsinternetCode.Rows(0).Item(0).ToString.Trim
                    lsSchemeCodeExists = ""
                    lsSchemeCodeExists = "select to_char(ldorginalprov) from ccmt03a where firm_id='" & CurrentFirmNumber & "'" & " and table_code=" & lsinternetCode2 & ""
                    If CommandText.CurrentDbSystem = "38015" Then
                        CommandText.rno = Rnd()
                        lsSchemeCodeExists = lsSchemeCodeExists & " and ldid=" & CommandText.rno
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                        lsSchemeCodeExists = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSchemeCodeExists, "ENCRYPTION_KEY_PLACEHOLDER")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                    End If
                    Dim lslastsoftwareprovider As DataTable
                    lslastsoftwareprovider = GetINFO(lsSchemeCodeExists, CommandText.CurrentDbSystem)
                    ' When no earlier provider is recorded, an internet trading client must pick a
                    ' provider other than "Select". In every other case where the client reads
                    ' "Yes", a provider other than "Others" is refused with a request to choose
                    ' another.
                    If lslastsoftwareprovider.Rows.Count = 0 And lousrOtherDetails2.ctxtldinternettradingclient.Text.Trim = "Yes" And lousrOtherDetails2.leldinternetsoftwareprovider.EditValue.ToString = "Select" Then
                        XtraMessageBox.Show("Please select a Software Provider ", "Internet Software Prov.")
                        Return
                    ElseIf lousrOtherDetails2.ctxtldinternettradingclient.Text.Trim = "Yes" And lousrOtherDetails2.leldinternetsoftwareprovider.EditValue.ToString <> "Others" Then
                        Dim lsMsgResultinternet2 As DialogResult = XtraMessageBox.Show("Please Select other Internet Software Provider ", "Internet Software Prov.")
                        Dim bnMsgFocus As Boolean
                        bnMsgFocus = lousrOtherDetails2.leldinternetsoftwareprovider.Focus
                        Return
                    End If
                End If
                If Me.chkSegmentdetails.Checked Then
                    Dim lnforExeCheck As Boolean = False
                    Dim lnSegEntRowCount34 As Integer
                    Dim k4 As Integer
                    lnSegEntRowCount34 = lousrsegmentdetails.grvwsegment.RowCount - 1
                    For k4 = 0 To lnSegEntRowCount34
                        ' The DP requirement applies when any Cash row has its setting at "Yes"
                        ' and its configuration at "Order", "Both" or "Execution". The scan stops
                        ' at the first such row.
                        If lousrsegmentdetails.grvwsegment.GetRowCellValue(k4, lousrsegmentdetails.grvwsegment.Columns("Colm_Segment")).ToString.Trim = "Cash" And lousrsegmentdetails.grvwsegment.GetRowCellValue(k4, lousrsegmentdetails.grvwsegment.Columns("Colm_setting")).ToString.Trim = "Yes" And (lousrsegmentdetails.grvwsegment.GetRowCellValue(k4, lousrsegmentdetails.grvwsegment.Columns("Colm_Configuration")).ToString.Trim = "Order" Or lousrsegmentdetails.grvwsegment.GetRowCellValue(k4, lousrsegmentdetails.grvwsegment.Columns("Colm_Configuration")).ToString.Trim = "Both" Or lousrsegmentdetails.grvwsegment.GetRowCellValue(k4, lousrsegmentdetails.grvwsegment.Columns("Colm_Configuration")).ToString.Trim = "Execution") Then
                            lnforExeCheck = True
                            Exit For
                        End If
                    Next
                    If lnforExeCheck = True Then
                        lsSchemeCodeExists = ""
                        lsSchemeCodeExists = "select * from ClClientLogBack_Level where clientid=" & CurrentCommonClientNumber
                        If CommandText.CurrentDbSystem = "38015" Then
                            CommandText.rno = Rnd()
                            lsSchemeCodeExists = lsSchemeCodeExists & " and ldid=" & CommandText.rno
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                            lsSchemeCodeExists = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSchemeCodeExists, "ENCRYPTION_KEY_PLACEHOLDER")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                        End If
                        Dim llstatusexecode As DataTable
                        llstatusexecode = GetINFO(lsSchemeCodeExists, CommandText.CurrentDbSystem)
                        ' The save is blocked only when the client has no log-back row and
                        ' objdpdsegment is Nothing. Either one being present lets it through.
                        If llstatusexecode.Rows.Count = 0 And objdpdsegment Is Nothing Then
                            ' The prompt offers only OK. On OK, DP details are ticked and enabled,
                            ' lblDpautoauthorise is set, and setDpdetailsVisbility receives the
                            ' number of DP rows that have an sltype. The handler returns in every
                            ' case.
                            If XtraMessageBox.Show("dp no is must for segment details with cash,please click yes on continue to open dp details else cancel ", "Alert", MessageBoxButtons.OK) = Windows.Forms.DialogResult.OK Then
                                chkDpDetails.Checked = True
                                chkDpDetails.Enabled = True
                                lblDpautoauthorise = True
                                Dim LnDpRowCount91 As Integer
                                LnDpRowCount91 = 0
                                Dim lidpproc1 As Integer
                                For lidpproc1 = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                                    If (lousrDpDetails.grVwdpdetails.GetRowCellValue(lidpproc1, "sltype")).ToString.Trim <> "" Then
                                        LnDpRowCount91 = LnDpRowCount91 + 1
                                    End If
                                Next
                                setDpdetailsVisbility(LnDpRowCount91)
                            End If
                            Return
                        End If
                    End If
                    Dim lnSegEntRowCount28 As Integer
                    Dim c28 As Integer
                    lnSegEntRowCount28 = lousrsegmentdetails.grvwsegment.RowCount - 1
                    For c28 = 0 To lnSegEntRowCount28
                        If lousrsegmentdetails.grvwsegment.GetRowCellValue(c28, lousrsegmentdetails.grvwsegment.Columns("Colm_Segment")).ToString.Trim = "Nsdl Demat" And lousrsegmentdetails.grvwsegment.GetRowCellValue(c28, lousrsegmentdetails.grvwsegment.Columns("Colm_stockholding")).ToString.Trim = "Yes" Then
                            lsSchemeCodeExists = ""
                            lsSchemeCodeExists = "select ldstoholtype from ClClientLogBack_Level where clientid=" & CurrentCommonClientNumber
                            If CommandText.CurrentDbSystem = "38015" Then
                                CommandText.rno = Rnd()
                                lsSchemeCodeExists = lsSchemeCodeExists & " and ldid=" & CommandText.rno
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                                lsSchemeCodeExists = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSchemeCodeExists, "ENCRYPTION_KEY_PLACEHOLDER")
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.SQLStatement, lsSchemeCodeExists)
                            End If
                            Dim lsStockstatuscode As DataTable = GetINFO(lsSchemeCodeExists, CommandText.CurrentDbSystem)
                            Dim lsStockstatuscode2 As String
                            ' An "Nsdl Demat" segment with stock holding "Yes" needs a stored
                            ' holding type in row 0 of the log-back table and a holding type
                            ' chosen on screen. A "Joint" type also needs holder 2's name and PAN.
                            lsStockstatuscode2 = lsStockstatuscode.Rows(0).Item(0).ToString.Trim
                            If lsStockstatuscode2 = "" Then
                                Dim lsTransferResult As DialogResult = XtraMessageBox.Show("Stock holding type is must for segment details with  Nsdl Demat  ", "Alert")
                                Return
                            End If
                            If Me.lousrsegmentdetails.lestockholdingtype.Text.Trim = "" Then
                                Dim lsTransferResult As DialogResult = XtraMessageBox.Show("Select Stock holding type", "Alert")
                                Return
                            End If
                            If Me.lousrsegmentdetails.lestockholdingtype.Text.Trim = "Joint" Then
                                If Me.lousrsegmentdetails.ctxtclientname2.Text.Trim = "" Or lousrsegmentdetails.ctxtclientpan2.Text.Trim = "" Then
                                    Dim lsTransferResult As DialogResult = XtraMessageBox.Show("Joint holder 2 is must for segment details with joint holding type Nsdl Demat", "Alert")
                                    Return
                                End If
                            End If
                        End If
                    Next
                    Dim c4 As Integer
                    Dim lnSegEntRowCount4 As Integer
                    lnSegEntRowCount4 = lousrsegmentdetails.grvwsegment.RowCount - 1
                    For c4 = 0 To lnSegEntRowCount4
                        ' msSelectedSegment is set to "Cash" when any segment row is Cash. It is
                        ' not cleared when there is none, so a value left from an earlier run
                        ' stays.
                        If lousrsegmentdetails.grvwsegment.GetRowCellValue(c4, lousrsegmentdetails.grvwsegment.Columns("Colm_Segment")).ToString.Trim = "Cash" Then
                            msSelectedSegment = "Cash"
                            Exit For
                        End If
                    Next
                End If
            End If
            ' Outside the section block, a DP User with mCucat "1" must also pass
            ' ldtsegregationauthorization, whatever option is chosen.
            If CurrentUserType.ToString.Trim = "DP User" And mCucat = "1" Then
                If ldtsegregationauthorization() = False Then
                    Return
                End If
            End If
            ' For "Authorized Clients", cldpdetails must succeed. On failure the ScreenLock flag
            ' of WaitForm is cleared before returning, and the same clearing happens on the chkc
            ' failure path and on success.
            If Me.leoption.Text = "Authorized Clients" Then
                If cldpdetails() = False Then
                    WaitForm.Instance("ScreenLock", Nothing) = False
                    Return
                End If
            End If
            '20/06
            i = String.Empty
            ' i starts empty and is handed to chkc. When chkc returns True, i is shown as the text
            ' of the result message below.
            If Not chkc(i) Then
                WaitForm.Instance("ScreenLock", Nothing) = False
                Return
            End If

            ' After a successful chkc, the option selector is enabled again and every detail
            ' control is switched to read-only through enabledisbleOnsave with False. Another
            ' change needs the panels enabled again first.
            leoption.Enabled = True
            enabledisbleOnsave(lousrDpDetails, False)
            enabledisbleOnsave(lousrClientDetails, False)
            enabledisbleOnsave(lousraddressDetails, False)
            enabledisbleOnsave(loUsrcontactDetails, False)
            enabledisbleOnsave(lousrBankDetails, False)
            enabledisbleOnsave(lousrproxyDetails, False)
            enabledisbleOnsave(lousrsegmentdetails, False)
            enabledisbleOnsave(lousrNomineeDetails, False)
            enabledisbleOnsave(lousrOtherDetails, False)
            enabledisbleOnsave(lousrcheckentry, False)
            enabledisbleOnsave(lousruserdefined, False)
            enabledisbleOnsave(lousrOtherDetails2, False)
            WaitForm.Instance("ScreenLock", Nothing) = False
            ' The message box shows the text in i with this form's title, so what the user sees
            ' comes entirely from chkc.
            Dim llresult As DialogResult = ShowMessageBox(i, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            ' History is reloaded only for a "Transaction Authorisation Request" that included
            ' segment details.
            If leoption.Text = "Transaction Authorisation Request" And chkSegmentdetails.Checked Then
                loadHistory()
            End If
            ' Every main-menu item except the one whose text is "Authorization" is made visible,
            ' and that one is hidden. Each item's Tag is set to its current Text. The items are
            ' typed as Object, so Text, visible and Tag are resolved at run time.
            For Each ToolStripMenuItem1 As Object In brMainMenu.Items
                If ToolStripMenuItem1.Text = "Authorization" Then
                    ToolStripMenuItem1.visible = False
                Else
                    ToolStripMenuItem1.visible = True
                End If
                ToolStripMenuItem1.Tag = ToolStripMenuItem1.Text
            Next
        Catch ex As Exception
            ' Every exception from the validation or save steps ends here. ErrorHandling receives
            ' the exception and this form, and no further steps run.
            ErrorHandling(ex, Me)
        End Try
    End Sub
End Class
