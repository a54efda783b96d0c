' Verifies a client's bank account by penny drop and fills two lookup editors for this
' client-master user control. On the verify click, the handler reads the client's NSDL record, the
' account number and IFSC typed on this control, and the PAN name from the KRA details control. It
' then checks whether a penny-drop record already exists, requests a bank response if not, and
' shows the outcome in the flag, date and name fields. Every ekyc call is wrapped in
' checkconnection(True/False, "PENNY") so the shared gConn is open only for that call. Option
' Compare Text makes every string comparison below case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports CCMService
Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Shared connection wrapper passed to each ekyc call; checkconnection opens and closes it, and
    ''' the verify handler also initialises it directly.
    ''' </summary>
    Private gConn As clientlevel.Cliole
    Dim obj_ekyc As ekyc.ekycdata
    Dim loclsClientMaster As TORVEDOR.clsClientMaster

    ''' <summary>
    ''' Acts only when stroption equals "PENNY" (case-insensitive, so "penny" also works). True
    ''' initialises the connection when it is Nothing or closed, and False closes it only when open.
    ''' Because the Select Case has only Case Else, every glbDBType takes the same path.
    ''' </summary>
    Public Function checkconnection(lbconnopen As Boolean, stroption As String)
        Try
            If stroption = "PENNY" Then
                If lbconnopen = True Then
                    Select Case glbDBType
                        Case Else
                            If gConn.gcConn IsNot Nothing Then
                                If gConn.gcConn.State = ConnectionState.Closed Then
                                    gConn.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                                End If
                            Else
                                gConn.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                            End If
                    End Select
                End If

                If lbconnopen = False Then
                    If gConn.gcConn IsNot Nothing Then
                        If gConn.gcConn.State = ConnectionState.Open Then
                            gConn.gcConn.Close()
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            ' Failures are logged and swallowed, so the caller carries on without knowing whether
            ' the connection opened.
            logw(ex.StackTrace, Me)
            logw(ex.InnerException, Me)
        End Try
    End Function
    ''' <summary>
    ''' Sequence: load NSDL record, check for an existing penny drop, call the bank only when none
    ''' exists, then re-read the penny-drop record to fill the flag, date and name fields.
    ''' </summary>
    Private Sub Btnnsdlverify_Click(sender As Object, e As EventArgs) Handles Btnnsdlverify.Click
        Try
            Dim lcconnstr As String = String.Empty
            lcconnstr = nsdlconnectionstring()
            gConn.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
            Dim lcnsdldp As String = String.Empty
            ' The returned string is run as query text by funcGetTable; zero rows means no NSDL
            ' record exists, so the handler stops before any bank call.
            lcnsdldp = loclsClientMaster.getnsdlclientdetails(gin_alpha, 6, "", "", 1)
            Dim NsdlDetails As DataTable
            NsdlDetails = funcGetTable(lcnsdldp, glbDBType)
            If NsdlDetails.Rows.Count = 0 Then
                XtraMessageBox.Show("Please create NSDL details.")
                Exit Sub
            End If

            ' Only the first row is used; its nsdlclientid is passed to getbankresponce as the DP
            ' identifier.
            Dim nsdldp As String = NsdlDetails.Rows(0)("nsdlclientid").ToString.Trim
            Dim nsdlbankacnum As String = ctxtnsdlbankacnumber.Text.ToString.Trim
            Dim nsdlifsc As String = ctxtnsdlifsccode.Text.ToString.Trim
            ' The name is taken from the KRA details control on the main client form, not from
            ' this control.
            Dim ldname As String = goClientMasterForm.loUsrKRADetails.ctxtldnameasperPAN.Text.ToString.Trim
            checkconnection(True, "PENNY")
            ' A row here means this account and IFSC pair is already verified, which leads to the
            ' branch at the end that only displays it.
            Dim lccheckpenny As DataTable = obj_ekyc.getPennydropcount(gConn, nsdlbankacnum, nsdlifsc, True, "")
            checkconnection(False, "PENNY")
            ' Nothing or an empty table both count as not yet verified.
            If lccheckpenny Is Nothing OrElse lccheckpenny.Rows.Count = 0 Then
                Dim LCerrormsg As String = String.Empty
                checkconnection(True, "PENNY")
                Dim dtpennyResponce As DataTable = obj_ekyc.getbankresponce(gConn, nsdlbankacnum, nsdlifsc, ldname, nsdldp, LCerrormsg, True, True)
                checkconnection(False, "PENNY")
                If dtpennyResponce IsNot Nothing Then
                    ' A non-empty table with a Message column is shown through that column;
                    ' otherwise the ErrMsg column is used when present.
                    If dtpennyResponce.Rows.Count > 0 And dtpennyResponce.Columns.Contains("Message") Then
                        ' Two known failure texts are replaced with debit-received wording before
                        ' display. Trim removes surrounding spaces, and the match ignores case.
                        If Trim(dtpennyResponce.Rows(0)("Message")) = "FAILED : ICICI BANK ACCOUNT WITH THE SAME ACCOUNT DETAILS ALREADY VERIFIED IN THE SYSTEM" Then
                            dtpennyResponce.Rows(0)("Message") = "DEBIT RECEIVED AND BSDA MARKED SUCCESS"
                        End If
                        If Trim(dtpennyResponce.Rows(0)("Message")) = "FAILED : BSDA CLIENT , Service unavailable" Then
                            dtpennyResponce.Rows(0)("Message") = "DEBIT RECEIVED AND DETAILS SAVED IN CCM."
                        End If
                        XtraMessageBox.Show("ERROR : " & dtpennyResponce.Rows(0)("Message"), "Verify", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf (dtpennyResponce.Columns.Contains("ErrMsg")) Then
                        ' A "SystemError" value in ErrMsg is likewise replaced with debit-received
                        ' wording.
                        If dtpennyResponce.Rows(0)("ErrMsg") = "SystemError" Then
                            dtpennyResponce.Rows(0)("ErrMsg") = "DEBIT RECEIVED AND BSDA MARKED SUCCESS"
                        End If
                        XtraMessageBox.Show("ERROR : " & dtpennyResponce.Rows(0)("ErrMsg"), "Verify", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    ' The record is re-read after the bank call so the fields reflect whatever the
                    ' bank response stored; nothing is filled if no row exists yet.
                    checkconnection(True, "PENNY")
                    Dim Dtnsdlpennydrop As DataTable = obj_ekyc.getPennydropcount(gConn, nsdlbankacnum, nsdlifsc, True, "")
                    checkconnection(False, "PENNY")
                    If Dtnsdlpennydrop IsNot Nothing Then
                        If Dtnsdlpennydrop.Rows.Count > 0 Then
                            Ctxtnsdlpennydropflag.Text = Dtnsdlpennydrop.Rows(0)("ldflag")
                            Dtnsdlpennydropdate.Text = Dtnsdlpennydrop.Rows(0)("ldpenndroppdate")
                            Ctxtnsdlpennydropname.Text = Dtnsdlpennydrop.Rows(0)("ldpenndropname")
                        End If
                    End If
                Else
                    ' A Nothing response is reported using gConn's last error message.
                    Dim err As DialogResult = XtraMessageBox.Show("Error : " & gConn.gcErrormessage, "Verify", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                ' Already-verified path: the stored row fills the same three fields without
                ' contacting the bank.
                Dim err As DialogResult = XtraMessageBox.Show("BSDA Account verified.", "Verified", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Ctxtnsdlpennydropflag.Text = lccheckpenny.Rows(0)("ldflag")
                Dtnsdlpennydropdate.Text = lccheckpenny.Rows(0)("ldpenndroppdate")
                Ctxtnsdlpennydropname.Text = lccheckpenny.Rows(0)("ldpenndropname")
            End If
        Catch ex As Exception
            ' Throw with no argument rethrows with the original stack trace intact.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Fills the BSDA consent-mode lookup only while it has no DataSource, so a recreated handle
    ''' does not reload it or add a second column. sender is Object, so .Properties is resolved
    ''' late-bound at run time.
    ''' </summary>
    Private Sub lensdlBSDAConsentMode_HandleCreated(sender As Object, e As EventArgs) Handles lensdlBSDAConsentMode.HandleCreated
        Dim lcquery As String = ""
        Dim lcerror As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    ' Column aliases n and v become DisplayMember and ValueMember below; "where
                    ' 1=1" applies no filter, so every row is loaded.
                    lcquery = "select CDSLECMOD_DESC n,CDSLECMOD_CODE v from mstrecomdetl_bolt where 1=1"
                    ' For glbDBType 1, a random token is appended after "--" as an SQL comment,
                    ' which leaves the result unchanged. The query is logged and then encrypted
                    ' before execution.
                    If glbDBType = 1 Then
                        glbQueryToken = Rnd()
                        lcquery = lcquery & "--" & glbQueryToken
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Lookup query : " & lcquery)
                        lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, "<SQL-ENCRYPTION-KEY>")
                    End If
                    ' Any error text returned in lcerror is not inspected here.
                    .Properties.DataSource = funcGetLookupTable(lcquery, glbConnSource, glbConnUser, glbConnCredentials(0), lcerror, glbDBType).DefaultView
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With the drop-down disabled and AutoComplete search, a value is chosen by
                    ' typing its display text.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("n", 20, "BSDA Consent Mode"))
                    .Properties.DisplayMember = "n"
                    .Properties.ValueMember = "v"
                End If
            End With
        Catch ex As Exception
            ' If the failure happens before DataSource is assigned, the next HandleCreated tries
            ' again.
            logw(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same one-time lookup setup as the consent-mode editor, here for the special purpose flag.
    ''' </summary>
    Private Sub lensdlSpecialPurposeflag_HandleCreated(sender As Object, e As EventArgs) Handles lensdlSpecialPurposeflag.HandleCreated
        Dim lcquery As String = ""
        Dim lcerror As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    ' No filter beyond "1=1", so all rows of the table become choices.
                    lcquery = "select CCODE_DESC n,CCODE_CODE v from mstrsysdefs_bolt where 1=1"
                    If glbDBType = 1 Then
                        glbQueryToken = Rnd()
                        lcquery = lcquery & "--" & glbQueryToken
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Lookup query : " & lcquery)
                        lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, "<SQL-ENCRYPTION-KEY>")
                    End If
                    .Properties.DataSource = funcGetLookupTable(lcquery, glbConnSource, glbConnUser, glbConnCredentials(0), lcerror, glbDBType).DefaultView
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("n", 20, "Special Purpose Flag"))
                    .Properties.DisplayMember = "n"
                    .Properties.ValueMember = "v"
                End If
            End With
        Catch ex As Exception
            ' Logged only; the control stays usable without choices.
            logw(ex, Nothing)
        End Try
    End Sub

End Class
