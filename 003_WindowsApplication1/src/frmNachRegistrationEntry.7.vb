' Fills a NACH registration entry form from field-level events. Validating the client code loads
' the client's details, contact details and bank details into the form's text boxes. The end date
' is kept in step with the start date and the number of installments, or set to a fixed far date
' when "until cancel" is checked. Email and amount entries are checked as they are typed or left.
' Option Compare Text makes string comparisons such as Text = "" ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs when the client code field loses focus. Only the first returned row is used. If no row
    ''' comes back, the fields keep whatever values they already held. Exceptions are logged and not
    ''' shown, and e.Cancel is never set, so focus always moves on.
    ''' </summary>
    Private Sub ctxtUCC_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtUCC.Validating
        Dim strSQL As String = ""
        Dim errMsg As String = ""

        Dim dtdtl As New DataTable
        Try
            strSQL = ""
            strSQL += " select CLI.CLIENT_CODE AS UCC,CLI.APPLICANT_NAME,CLI.CLIENT_NAME,"
            strSQL += " CONT.OFF_EMAIL_ID AS EMAIL_ADDRESS ,CONT.OFF_TELNO_RES AS TEL_NO ,"
            strSQL += " BANK.CLIENT_BANK_CODE AS BANKACCODE,"
            ' Every '&' in the client name becomes '&/' in the account holder name, and that same
            ' value also fills the RTGS name below.
            strSQL += " REPLACE(CLI.CLIENT_NAME, '&', '&/') AS BANKACHOLDERNAME,"
            strSQL += " BANK.BANK_NAME AS BANKNAME, BANK.BANK_AC_NO AS ACCOUNTNO,"
            strSQL += " BANK.BANK_AC_TYPE AS ACCOUNTTYPE,BANK.CLIENT_BANK_MICR AS MICRCODE,"
            strSQL += " BANK.CLIENT_BANK_IFSC AS  IFSCCODE,'' AS NACHRTGSNAME,"
            strSQL += " '' as UTILITYCODE,'PHP0000564' as REFNO2,"
            strSQL += " CLI.CLIENT_CODE AS REFNO1,'PHP0000094' as SPONSERBACODE"
            strSQL += " from client_dtls_vw cli "
            strSQL += " inner join BSE_CLIENT_DTLS_CONT_VW cont on cli.client_code = cont.client_code "
            strSQL += " inner join BSE_CLIENT_DTLS_BANK_VW bank on cli.client_code = bank.client_code "
            strSQL += " where nvl(CLI.ACTIVE,'N') = 'Y' and nvl(cont.active,'N') = 'Y'"
            ' Single quotes are doubled so the typed code stays inside the SQL string literal, and
            ' the IN list holds just that one code.
            strSQL += " And cli.CLIENT_CODE IN ('" + ctxtUCC.Text.Trim().Replace("'", "''") + "')"
            strSQL += ""

            ' For admin users, whatever text GetUserCriteria returns is added to the WHERE clause.
            If UserLevel = UserLevels.Admin Then
                strSQL += GetUserCriteria("", "")
            End If

            ' When Segment is empty, a random-number predicate is appended. The query is then
            ' logged, passed through CommonCryptoEngine.EncryptSql and logged again, so
            ' getDataTable receives the encrypted text.
            If Segment = "" Then
                rndno = Rnd()
                strSQL += " and 'Demo' = '" + rndno
                Logger.WriteLog(LogCategory.DEBUG, "Query " + strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.DEBUG, "Query " + strSQL)
            End If


            dtdtl = BSEDB.getDataTable(strSQL, getconstr1, ComboExch, ExchangeSegments(0), errMsg, Segment)
            If dtdtl.Rows.Count > 0 Then
                ctxtApplicantName.Text = dtdtl.Rows(0)("APPLICANT_NAME").ToString()
                ctxtClientName.Text = dtdtl.Rows(0)("CLIENT_NAME").ToString()
                ctxtemailid.Text = dtdtl.Rows(0)("EMAIL_ADDRESS").ToString()
                ctxtphoneno.Text = dtdtl.Rows(0)("TEL_NO").ToString()
                ctxtbankacholdername.Text = dtdtl.Rows(0)("BANKACHOLDERNAME").ToString()
                ctxtbankname.Text = dtdtl.Rows(0)("BANKNAME").ToString()
                ctxtbankacno.Text = dtdtl.Rows(0)("ACCOUNTNO").ToString()
                leBankActype.Text = dtdtl.Rows(0)("ACCOUNTTYPE").ToString()
                ctxtMicrcode.Text = dtdtl.Rows(0)("MICRCODE").ToString()
                ctxtIFSCcode.Text = dtdtl.Rows(0)("IFSCCODE").ToString()
                ctxtRTGSName.Text = dtdtl.Rows(0)("BANKACHOLDERNAME").ToString()
                ' Reference 1 takes the untrimmed field text, while the query used the trimmed
                ' code, so " C01 " is matched as "C01" but stored as " C01 ".
                ctxtUtilityCode.Text = ""
                ctxtrefno2.Text = "PHP0000564"
                ctxtrefno1.Text = ctxtUCC.Text
                ctxtSponserBankCode.Text = "PHP0000094"
            End If

        Catch ex As Exception
            Call ExceptionLogWriter(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' An empty address is accepted. An invalid one shows a message and requests focus, but the
    ''' event is not cancelled.
    ''' </summary>
    Private Sub ctxtemailid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtemailid.Validating
        If ctxtemailid.Text = "" Then
            Exit Sub
        End If
        Dim lcls As New LDcommonFunctions
        If lcls.LD_EmailCheck(sender.Text, False) = False Then
            Dim result As DialogResult = XtraMessageBox.Show("Invalid Email_id", "", MessageBoxButtons.OK)
            Dim m As Boolean = ctxtemailid.Focus()
            lcls = Nothing
            Exit Sub
        End If
    End Sub

    Private Sub chkUntilcancel_CheckStateChanged(sender As Object, e As EventArgs) Handles chkUntilcancel.CheckStateChanged
        Try
            If chkUntilcancel.Checked = True Then
                ddpenddate.DateTime = New DateTime(2099, 12, 31)
                ctxtNoOfinstallments.Enabled = False
            Else
                If String.IsNullOrWhiteSpace(ctxtNoOfinstallments.Text) = False Then
                    ddpenddate.DateTime = DateAdd(DateInterval.Month, Convert.ToDouble(ctxtNoOfinstallments.Text), ddpstartdate.DateTime)
                End If
                ctxtNoOfinstallments.Enabled = True
            End If
        Catch ex As Exception
            Call ExceptionLogWriter(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Repeats the end-date calculation when "until cancel" is unchecked, then asks for a count if
    ''' the field is blank.
    ''' </summary>
    Private Sub ctxtNoOfinstallments_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtNoOfinstallments.Validating
        If chkUntilcancel.CheckState = CheckState.Unchecked Then
            If String.IsNullOrWhiteSpace(ctxtNoOfinstallments.Text) = False Then
                ddpenddate.DateTime = DateAdd(DateInterval.Month, Convert.ToDouble(ctxtNoOfinstallments.Text), ddpstartdate.DateTime)
            End If
        End If

        If chkUntilcancel.Checked = False And ctxtNoOfinstallments.Text = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("Please Enter No of Installments")
            ctxtNoOfinstallments.Focus()
        End If
    End Sub

    Private Sub ctxtAmount_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtAmount.KeyPress
        Try

            Dim cls As New clsValidate.CustomValidationRule
            ' Each key is checked against the control's edit mask, and appending "" turns a
            ' Nothing mask into an empty string.
            Dim strValid As Boolean = cls.Validate(sender, e.KeyChar, sender.Properties.Mask.EditMask & "", "", False)
            If strValid = False Then
                ' A rejected key is replaced with the null character, so the typed character does
                ' not reach the text.
                e.KeyChar = Chr(0)
            End If

        Catch ex As Exception
            Call ExceptionLogWriter(ex, Nothing)
        End Try

    End Sub

    Private Sub frmNachRegistrationEntry_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged

    End Sub

    Private Delegate Sub InvokeCallback1()
    Private Delegate Sub InvokeCallback2()
    Private Delegate Sub InvokeCallback3()
    Private Delegate Sub InvokeCallback4()
    Private Delegate Sub InvokeCallback5()
    Private Delegate Sub InvokeCallback6()
    Private Delegate Sub InvokeCallback7()
    Private Delegate Sub InvokeCallback8()
End Class
