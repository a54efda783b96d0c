' Validates the general-info date of birth and derives the minor flag and the linked CDSL/NSDL
' fields from it, and sets the CDSL CAS mode when a correspondence email is entered. The DOB
' handler queries genclinfo_t for other records with the same PAN, and only when rows come back
' does it check the date and set or clear chkGenclminorflag. It then copies the DOB into the CDSL
' details control. Both handlers read shared state on ClientOld and loaccmst and write straight
' into the CDSL and NSDL detail controls. With Option Compare Text, every string comparison here
' ignores case.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports CCMService.Entity.User
Imports CCMService.Entity.CDSL
Imports CCMService.Entity.NSDL

Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ddpgendob_Validating(sender As Object, e As CancelEventArgs) Handles ddpgendob.Validating
        Dim lniIntiNo As Long = 0
        Dim intChkStaf As Integer = 0
        Dim ldtcheckdob As DataTable
        Dim lc As String
        Dim lcComment As String = ""
        ' With no client code or in view mode ("V"), the handler returns before any query or
        ' message, so nothing is validated or copied.
        If ClientOld.loaccmst.cClientCode = "" Then
            'No validation reqd
            Exit Sub
        End If
        If ClientOld.loaccmst.cOpenMode = "V" Then
            Exit Sub
        End If
        Try
            If ddpgendob.Text <> "" Then

                lc = ""
                ' Quotes in the PAN are doubled before being put into the literal;
                ' gi_client_id<>'' limits matches to rows that already carry a client id.
                lc = lc + "select gi_dob as DOB, gi_min from dbo.genclinfo_t where gi_pan='" + ClientOld.loaccmst.loUsrGenInfo.ctxtGenpan.Text.Replace("'", "''") + "' and gi_client_id<>''"

                ' In modify mode the current record's sequence number is excluded, so a client is
                ' not matched against its own row. Only this modify-mode query is passed through
                ' EncryptSql before FetchDBData, which also receives strCalltype.
                If ClientOld.strCalltype = "M" Then
                    ClientOld.cModifySeed = CStr(ClientOld.cOldSeqno)
                    lc = lc + " and gi_seq_no<>" + ClientOld.cModifySeed
                    Logger.WriteLog(LogCategory.DEBUG_LEVEL1, "Modify seed is " + lc)
                    lc = CCMService.Common.CommonCryptoEngine.EncryptSql(lc, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.DEBUG_LEVEL1, "Encrypted SQL is " + lc)
                End If
                ldtcheckdob = DataAccess.FetchDBData(lc, ClientOld.cClienttype, ClientOld.cOldSeqno, ClientOld.cOldClientid(0), lcComment, ClientOld.strCalltype)

                ' All DOB range and minor checks sit inside this block, so they are skipped when
                ' the PAN lookup returns Nothing or no rows.
                If ldtcheckdob IsNot Nothing Then
                    If ldtcheckdob.Rows.Count > 0 Then
                        ' A future date sets e.Cancel, which keeps focus in the DOB editor. The
                        ' STAF check and the blank-DOB message below only refocus and exit without
                        ' cancelling.
                        If CDate(ddpgendob.Text) > Date.Today Then
                            Dim dlgpranga As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("DOB/DOI cannot be future date.", "Information")
                            e.Cancel = True
                            ddpgendob.Focus()
                            Exit Sub
                        End If
                        If 0 < Month(ddpgendob.Text) > 12 Then
                            Dim dlgcaopen As DialogResult = XtraMessageBox.Show("Invalid month.", "Information")
                        End If
                        ' The test uses gi_min and DOB from the first returned row, not the date
                        ' typed into the editor. When gi_min is later, the minor path runs.
                        If CDate(ldtcheckdob.Rows(0)("gi_min")) > CDate(ldtcheckdob.Rows(0)("DOB")) Then

                            If ClientOld.oClientTypeInfo(16) = "1" Then
                                If ClientOld.loaccmst.lnAccounttype = 1 Or ClientOld.loaccmst.lnAccounttype = 3 Or ClientOld.loaccmst.lnAccounttype = 5 Or ClientOld.loaccmst.lnAccounttype = 7 Then

                                    Dim dlguserexp As DialogResult = XtraMessageBox.Show("User Not of Minor age !", "Information")

                                End If
                            End If

                            If ClientOld.oClientTypeInfo(16) = "2" Then
                                ' Under Option Compare Text, "staf" also passes. Any other prefix
                                ' exits before the minor flag or the CDSL copy below are touched.
                                If leGenprefix.Text.Trim <> "STAF" Then
                                    XtraMessageBox.Show("User Not of STAFF/STCD !", "Information")
                                    ddpgendob.Focus()
                                    Exit Sub
                                End If
                            End If

                            ' The flag is set first and may then be cleared. For CDSL account
                            ' types 2, 3, 6 and 7 it is cleared when the product is 2, 8 or 24,
                            ' and the guardian group is disabled. For NSDL types 4 and 5 it is
                            ' cleared for listed categories and subtypes.
                            chkGenclminorflag.CheckState = CheckState.Checked
                            If (ClientOld.loaccmst.lnAccounttype = 2 Or ClientOld.loaccmst.lnAccounttype = 3 Or ClientOld.loaccmst.lnAccounttype = 6 Or ClientOld.loaccmst.lnAccounttype = 7) Then
                                If ClientOld.loaccmst.loUsrCDSLDetails.ntxtcdslproduct.Text = 2 Or ClientOld.loaccmst.loUsrCDSLDetails.ntxtcdslproduct.Text = 8 Or ClientOld.loaccmst.loUsrCDSLDetails.ntxtcdslproduct.Text = 24 Then
                                    chkGenclminorflag.CheckState = CheckState.Unchecked
                                    ClientOld.loaccmst.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False

                                Else
                                    ClientOld.loaccmst.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = True
                                End If
                            ElseIf (ClientOld.loaccmst.lnAccounttype = 4 Or ClientOld.loaccmst.lnAccounttype = 5) Then
                                If ClientOld.loaccmst.loUsrNSDLDetails.lensdlcategorytype.Text = "JAP" Or ClientOld.loaccmst.loUsrNSDLDetails.lensdlcategorytype.Text = "P.N.S." Or ClientOld.loaccmst.loUsrNSDLDetails.lensdlcategorytype.Text = "PROVI" Then
                                    chkGenclminorflag.CheckState = CheckState.Unchecked
                                ElseIf ClientOld.loaccmst.loUsrNSDLDetails.lensdlcategorysubtype.Text = "SG" Or ClientOld.loaccmst.loUsrNSDLDetails.lensdlcategorysubtype.Text = "VM" Then
                                    chkGenclminorflag.CheckState = CheckState.Unchecked
                                End If

                            End If
                        Else
                            ' On the non-minor path the flag is cleared. For CDSL account types
                            ' the guardian group and its editors are disabled, and text and date
                            ' editors are blanked.
                            chkGenclminorflag.CheckState = CheckState.Unchecked
                            If ClientOld.loaccmst.lnAccounttype = 2 Or ClientOld.loaccmst.lnAccounttype = 3 Or ClientOld.loaccmst.lnAccounttype = 6 Or ClientOld.loaccmst.lnAccounttype = 7 Then
                                ClientOld.loaccmst.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                                For Each loGroupItem In ClientOld.loaccmst.loUsrCDSLDetails.grpcdslguardiandetails.Items
                                    ' Empty space items have no Control, so they are skipped
                                    ' before Control.GetType is read.
                                    If Not (TypeOf loGroupItem Is DevExpress.XtraLayout.EmptySpaceItem) Then
                                        Select Case loGroupItem.Control.GetType().Name
                                            Case "LayoutControlItem", "EmptySpaceItem"
                                                loGroupItem.Control.Enabled = False
                                                loGroupItem.Control.Text = ""
                                            Case "TextEdit"
                                                loGroupItem.Control.Enabled = False
                                            Case "DateEdit"
                                                loGroupItem.Control.Enabled = False
                                                loGroupItem.Control.Text = ""
                                                loGroupItem.Control.EditValue = ""
                                        End Select
                                    End If
                                Next

                            End If
                        End If

                        If ClientOld.loaccmst.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription <> "" Then
                            ' Reads the fourth character of the PAN's AccessibleDescription. A
                            ' value shorter than four characters throws, and the Catch below
                            ' handles it.
                            Dim lcPanocr As String = ClientOld.loaccmst.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)
                            ' A "P" or "F" in that position clears the minor flag, whatever the
                            ' branches above decided.
                            If lcPanocr = "P" Or lcPanocr = "F" Then

                                chkGenclminorflag.CheckState = CheckState.Unchecked
                            End If
                        End If


                    End If
                End If

            Else
                ' A blank DOB is accepted for the SCLB prefix or for institution clients.
                ' Otherwise a message is shown and the handler exits before the CDSL copy.
                If ClientOld.cGenPrefix = "SCLB" Or chkInstitutionClient.Checked = True Then
                Else
                    Dim dlgclcd As DialogResult = XtraMessageBox.Show("Client DOB cannot be blank .", "Information")
                    ddpgendob.Focus()
                    Exit Sub
                End If
            End If
            ' Runs whenever the handler gets this far, including when the PAN lookup found
            ' nothing. The CDSL DOB mirrors the general DOB, or is emptied when it is blank, and
            ' is locked so it can only change through this field.
            If ClientOld.loaccmst.lnAccounttype = 2 Or ClientOld.loaccmst.lnAccounttype = 3 Or ClientOld.loaccmst.lnAccounttype = 6 Or ClientOld.loaccmst.lnAccounttype = 7 Then
                If ddpgendob.Text <> "" Then
                    ClientOld.loaccmst.loUsrCDSLDetails.ddpcdsldob.DateTime = CDate(ddpgendob.Text)
                Else
                    ClientOld.loaccmst.loUsrCDSLDetails.ddpcdsldob.EditValue = Nothing
                End If
                ClientOld.loaccmst.loUsrCDSLDetails.ddpcdsldob.Enabled = False
            End If

        Catch ex As Exception
            ' Any exception is passed to ExceptionHand, including a CDate failure on unparsable
            ' DOB text. e.Cancel is left unchanged, so focus may move on.
            ClientOld.ExceptionHand(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtGencorreemail_Validated(sender As Object, e As EventArgs) Handles ctxtGencorreemail.Validated
        ' Only applies when oClientTypeInfo(16) is "1" and the account type is 2, 3, 6 or 7.
        If ClientOld.oClientTypeInfo(16) = "1" Then
            If ClientOld.loaccmst.lnAccounttype = 3 Or ClientOld.loaccmst.lnAccounttype = 7 Or ClientOld.loaccmst.lnAccounttype = 2 Or ClientOld.loaccmst.lnAccounttype = 6 Then
                ' A non-blank email sets CAS mode to GEM. A blank email leaves the CAS mode as it
                ' was.
                If sender.Text.Trim <> "" Then
                    ClientOld.loaccmst.loUsrCDSLDetails.lecdslCASMode.EditValue = "GEM"
                    ClientOld.loaccmst.loUsrCDSLDetails.lecdslCASMode.Text = "GENERAL EMAIL ID"
                End If
            End If
        End If
    End Sub


End Class
