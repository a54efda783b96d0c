' Supports a client address-change form: it validates the correspondence e-mail box and fills two
' annual-income lookups. Each lookup loads its rows when its window handle is created, by running
' SQL text through cPublic.GetOLEDBDataTable and binding the table's DefaultView. The NSDL lookup
' first reads the client's stored category, income code and bank detail to decide which income
' rows to load. When cPublic.UserConString is "2FAWEBENABLED", every query the NSDL handler builds
' gets a fresh SecureRnd nonce in cPublic.QueryNonce and goes through EncryptSql before it runs.
' Option Compare Text makes every = string comparison here case-insensitive.
Option Compare Text

Imports LdSchil.Language.BaseClassSchil
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Model
Imports System.IO
Imports TORVEDOR.clsextranet

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"
    ''' <summary>
    ''' Customer id that is concatenated into the NSDL queries and passed as text to the duplicate
    ''' check; the code here only reads it.
    ''' </summary>
    Private custid As Integer
    ''' <summary>
    ''' Passed to getDuplicateEmailMobile next to custid; nothing else here reads it.
    ''' </summary>
    Private clcustid As String
    ''' <summary>
    ''' Returns query text rather than data; the duplicate check runs the returned string as SQL.
    ''' </summary>
    Dim objbl As TORVEDOR.clsClientMaster
    ''' <summary>
    ''' Returns the SQL text for the CDSL annual-income lookup.
    ''' </summary>
    Private objExtra1 As TORVEDOR.clsMasterLookup


#End Region

#Region "Custom Sub Routines"


    ''' <summary>
    ''' Runs when the correspondence e-mail box is being validated. Only the user IDs listed against
    ''' cPublic.UserInfo(16) get the duplicate check. Any user gets reconfirmation, but only for
    ''' non-empty text when clienttype is "New" in any letter case.
    ''' </summary>
    Private Sub ctxtcdslcorremail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslcorremail.Validating


        Dim strExceptionClientID As String = ""
        Dim dt_ExceptionClient As New DataTable

        If cPublic.UserInfo(16) = "1389142" Or cPublic.UserInfo(16) = "985802" Or cPublic.UserInfo(16) = "1389151" Or cPublic.UserInfo(16) = "1389160" Or cPublic.UserInfo(16) = "1389169" Or cPublic.UserInfo(16) = "1389178" Or cPublic.UserInfo(16) = "1389187" Or cPublic.UserInfo(16) = "1389196" Or cPublic.UserInfo(16) = "1389205" Or cPublic.UserInfo(16) = "1389214" Or cPublic.UserInfo(16) = "1389223" Or cPublic.UserInfo(16) = "970840" Or cPublic.UserInfo(16) = "1389232" Or cPublic.UserInfo(16) = "1389241" Or cPublic.UserInfo(16) = "1379811" Or cPublic.UserInfo(16) = "2675965" Then
            ' The result is SQL text, run on the next line against the same connection string.
            strExceptionClientID = objbl.getDuplicateEmailMobile(cPublic.UserSessionID, 1, "1142953", ctxtcdslcorremail.Text.ToString().Trim(), clcustid, ctxtclientcode.Text.Trim(), CStr(custid), "", cPublic.UserConString)
            dt_ExceptionClient = cPublic.GetOLEDBDataTable(strExceptionClientID, cPublic.UserConString)

            If dt_ExceptionClient.Rows.Count > 0 Then
                Dim msg As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Following client(s) has the same E-mailId..", "Duplicate E-mailId" & Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                Dim frm As New frmdisplaygrid
                frm.Text = "Duplicate E-mailId Check"
                frm.grConClient.DataSource = dt_ExceptionClient

                frm.StartPosition = FormStartPosition.CenterParent
                ' This dialog result and msg above are never read, so the grid is for information
                ' only and cannot stop validation.
                Dim form As System.Windows.Forms.DialogResult = frm.ShowDialog(Me)
                frm.Dispose()


                ' Answering Yes clears the field, refocuses it and returns, which skips reconfirmation.
                ' Answering No keeps the text and goes on to reconfirmation.
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to cancel the CORR E-mailId?", "Duplicate CORR E-mailId " & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    ctxtcdslcorremail.Text = ""
                    ctxtcdslcorremail.Focus()
                    Return
                End If
            End If

        End If
        ' The text is trimmed before the empty test, so input of only spaces skips reconfirmation.
        If Not ctxtcdslcorremail.Text.ToString().Trim() = "" And cPublic.clienttype = "New" Then
            Dim ocnfrm As New frmReconfirmData
            ' Uses the same option code as the duplicate check.
            ocnfrm.mcoption = "1142953"
            ocnfrm.mcvalue = ctxtcdslcorremail.Text.ToString().Trim()
            Dim result As System.Windows.Forms.DialogResult = ocnfrm.ShowDialog(Me)
            ocnfrm.Dispose()
            ' Only pbverified decides the outcome; the dialog result is ignored. An unverified
            ' e-mail cancels validation.
            If ocnfrm.pbverified = False Then
                e.Cancel = True
                ctxtcdslcorremail.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns a Single in [0, 1) from four cryptographic random bytes and is used to make query
    ''' nonces.
    ''' </summary>
    Private Shared Function SecureRnd() As Single
        Dim bytes(3) As Byte
        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            rng.GetBytes(bytes)
        End Using
        ' Shifting right by 8 keeps the top 24 bits (0 to 16777215), and dividing by 2^24 keeps
        ' the result below 1, since 24 bits fit exactly in a Single's mantissa. Example: all bytes
        ' 0xFF give 16777215 / 16777216 ≈ 0.99999994, and all zero bytes give 0.
        Return CSng((BitConverter.ToUInt32(bytes, 0) >> 8) / 16777216.0)
    End Function

#End Region

    Private Sub leCDSLAnnualIncome_HandleCreated(sender As Object, e As EventArgs) Handles leCDSLAnnualIncome.HandleCreated
        Dim strQuery As String = ""
        Dim strICDSL As String = ""
        Dim dt_CDSLAnnualIncome As DataTable
        Try

#Region "CDSL"
            With leCDSLAnnualIncome
                ' strQuery was just set to "", so this branch runs every time the handle is
                ' created.
                If strQuery = "" Then
                    strQuery = objExtra1.getAnnualIncomeCDSLLookup(cPublic.UserSessionID, 1, cPublic.UserConString)
                    dt_CDSLAnnualIncome = cPublic.GetOLEDBDataTable(strQuery, cPublic.UserConString)
                    .Properties.DataSource = dt_CDSLAnnualIncome.DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The popup does not open on its own; AutoComplete completes the typed text
                    ' against the display column.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.Columns.Add(New LookUpColumnInfo("code", 20, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("description", 20, "Description"))
                    .Properties.DisplayMember = "description"
                    .Properties.ValueMember = "code"
                    ' Hides the code column, so the list shows only descriptions while code stays
                    ' the stored value.
                    .Properties.Columns(0).Visible = False
                End If
            End With
#End Region
        Catch ex As Exception
            ' Errors are logged and swallowed, so a failed load leaves the lookup without a data
            ' source.
            cPublic.LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Reads three single values for the client, then picks one of three income-range filters,
    ''' appends it to the "Income Range" text and binds the result. Later reads use the first row
    ''' only.
    ''' </summary>
    Private Sub leNSDLAnnualIncome_HandleCreated(sender As Object, e As EventArgs) Handles leNSDLAnnualIncome.HandleCreated
        Dim strQuery As String = ""
        Dim strNSDLIncome As String = ""
        Dim strICDSL As String
        Dim dt_CDSLAnnualIncome As DataTable

        Dim strICDSL_Other As String = ""
        Dim dt_NSDL_OtherInfo As DataTable
        Dim strNSDL_OtherCategory As String
        Dim stNSDL_AnnualIncomeCD As String
        Dim strBankDetail As String
        Try

#Region "NSDL"
            ' Doubling single quotes keeps a client code that contains an apostrophe inside the
            ' SQL literal.
            strICDSL = "Select  flag_category as NSDLAnnual,otherinfodetail_id,ann_income FROM  vc_clientmaster.vc_icdsl_nsdl_masterdata  where client_code='" & ctxtclientcode.Text.Trim.Replace("'", "''") & "'"

            ' The nonce is appended before EncryptSql runs, so each wrapped query text differs
            ' even when the SQL is the same.
            If cPublic.UserConString = "2FAWEBENABLED" Then
                cPublic.QueryNonce = CStr(SecureRnd())
                strICDSL = strICDSL & "<nonce separator>" & cPublic.QueryNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query  - " & strICDSL)
                strICDSL = CCMService.Common.CommonCryptoEngine.EncryptSql(strICDSL, "ccmServicesclientmaster")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query  - " & strICDSL)
            End If

            dt_CDSLAnnualIncome = cPublic.GetOLEDBDataTable(strICDSL, cPublic.UserConString)
            ' With no row, strNSDL_OtherCategory stays Nothing; under VB rules Nothing = "<other
            ' category>" compares as an empty string, so the first branch fails.
            If dt_CDSLAnnualIncome.Rows.Count > 0 Then
                strNSDL_OtherCategory = Trim(dt_CDSLAnnualIncome.Rows(0)("NSDLAnnual"))
            End If
            strQuery = "SELECT ann_income FROM tbl_client_cdsl_dp where custid=" & Me.custid & " and dptype='NSDL'"
            If cPublic.UserConString = "2FAWEBENABLED" Then
                cPublic.QueryNonce = CStr(SecureRnd())
                strQuery = strQuery & "<nonce separator>" & cPublic.QueryNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query  - " & strQuery)
                strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "ccmServicesclientmaster")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query  - " & strQuery)
            End If

            dt_NSDL_OtherInfo = cPublic.GetOLEDBDataTable(strQuery, cPublic.UserConString)
            If dt_NSDL_OtherInfo.Rows.Count > 0 Then
                stNSDL_AnnualIncomeCD = Trim(dt_NSDL_OtherInfo.Rows(0)("ann_income"))
            End If
            ' custid is concatenated directly, and the filter on dptype limits rows to NSDL bank
            ' records.
            strQuery = "SELECT <bank detail column> FROM tbl_client_bank_dtls where custid=" & Me.custid & " and dptype='NSDL'"
            If cPublic.UserConString = "2FAWEBENABLED" Then
                cPublic.QueryNonce = CStr(SecureRnd())
                strQuery = strQuery & "<nonce separator>" & cPublic.QueryNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query  - " & strQuery)
                strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "ccmServicesclientmaster")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query  - " & strQuery)
            End If

            Dim dt_income_source As DataTable
            dt_income_source = cPublic.GetOLEDBDataTable(strQuery, cPublic.UserConString)
            ' With no row, strBankDetail stays Nothing; Trim(Nothing) gives "", so the Length
            ' guard below stops Substring from throwing.
            If dt_income_source.Rows.Count > 0 Then
                strBankDetail = Trim(dt_income_source.Rows(0)("<bank detail column>"))
            End If

            With leNSDLAnnualIncome
                ' strNSDLIncome is still "" here, so this block always runs.
                If strNSDLIncome = "" Then

                    strNSDLIncome &= "Income Range"
                    ' Branch order matters: the stored category wins, then the income code or bank
                    ' flag, then the second code, and filter 3 is the fallback.
                    If strNSDL_OtherCategory = "<other category>" Then
                        strNSDLIncome &= "<income range filter 1>"
                    ElseIf Trim(stNSDL_AnnualIncomeCD) = "<annual income code 1>" Or (Trim(strBankDetail).Length > 3 AndAlso Trim(strBankDetail).Substring(3, 1) = "<bank detail flag>") Then
                        strNSDLIncome &= "<income range filter 1>"
                    ElseIf Trim(stNSDL_AnnualIncomeCD) = "<annual income code 2>" Then
                        strNSDLIncome &= "<income range filter 2>"
                    Else
                        strNSDLIncome &= "<income range filter 3>"
                    End If
                    If cPublic.UserConString = "2FAWEBENABLED" Then
                        cPublic.QueryNonce = CStr(SecureRnd())
                        strNSDLIncome = strNSDLIncome & "<nonce separator>" & cPublic.QueryNonce
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query  - " & strNSDLIncome)
                        strNSDLIncome = CCMService.Common.CommonCryptoEngine.EncryptSql(strNSDLIncome, "ccmServicesclientmaster")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query  - " & strNSDLIncome)
                    End If
                    Dim dt_NSDLIncome As DataTable = cPublic.GetOLEDBDataTable(strNSDLIncome, cPublic.UserConString)
                    .Properties.DataSource = dt_NSDLIncome.DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    ' Unlike the CDSL lookup, no column is hidden, so flag text, code and
                    ' description are all shown.
                    .Properties.Columns.Add(New LookUpColumnInfo("flagtext", 40, "FlagText"))
                    .Properties.Columns.Add(New LookUpColumnInfo("code", 20, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("description", 20, "Description"))
                    .Properties.DisplayMember = "description"
                    .Properties.ValueMember = "code"
                End If
            End With

#End Region
        Catch ex As Exception
            ' As in the CDSL handler, any failure in the four reads leaves the lookup unbound.
            cPublic.LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The NSDL income lookup can be edited only while this box is checked.
    ''' </summary>
    Private Sub chkNsdlOtherDetails_CheckedChanged(sender As Object, e As EventArgs) Handles chkNsdlOtherDetails.CheckedChanged
        If chkNsdlOtherDetails.Checked Then
            leNSDLAnnualIncome.Enabled = True
        Else
            leNSDLAnnualIncome.Enabled = False
        End If
    End Sub
End Class
