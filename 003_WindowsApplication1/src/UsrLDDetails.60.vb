' Validation handlers for the LD page of the client-detail control check holder, date and bill
' fields when they lose focus, and copy certain values to the CDSL and/or NSDL detail controls
' reached through loCLMasterControl. Every handler first returns with no action when
' loCLMasterControl.FormAction is empty. Client_Type picks the copy target: 2 or 3 goes to CDSL, 4
' or 5 to NSDL, 6 or 7 to both, and any other value copies nothing. Option Compare Text makes
' every string comparison below case-insensitive, including the FormAction and control-name
' checks.
Option Compare Text

Imports CLDLL
Imports DevExpress.Spreadsheet.Validation
Imports DevExpress.Utils
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet.Forms.UI
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.Utils.DirectXPaint
Imports DevExpress.Printing.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Preview
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraScheduler
Imports CCMService.Common
Imports CCMService.Entity

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Events LD Page"

    Private Sub checkDupLDTHAddress1(sender As Object, e As EventArgs) Handles ctxtldthaddress1.Validated

        If (loCLMasterControl.FormAction = "") = True Then

            Exit Sub

        End If

        ' sender is typed Object, so .Text is resolved late-bound at run time.
        If sender.Text.Trim <> "" Then

            ' An address entered without a holder name is wiped and focus moves to the name box;
            ' the copy below is then skipped by the Exit Sub.
            If ctxtldthname.Text.Trim = "" Then

                XtraMessageBox.Show("Please enter Third Holder Name before Address.", "Third Holder Details")
                sender.Text = ""
                ctxtldthname.Focus()
                Exit Sub

            End If

        End If

        ' The address is copied even when it is blank, so clearing it here also clears the linked
        ' depository fields.
        Select Case Client_Type

            Case 2, 3
                loCLMasterControl.loUsrCDSLDetails.ctxtcdslthaddress1.Text = ctxtldthaddress1.Text

            Case 4, 5
                loCLMasterControl.loUsrNSDLDetails.ctxtnsdlthaddr1.Text = ctxtldthaddress1.Text

            Case 6, 7
                loCLMasterControl.loUsrCDSLDetails.ctxtcdslthaddress1.Text = ctxtldthaddress1.Text
                loCLMasterControl.loUsrNSDLDetails.ctxtnsdlthaddr1.Text = ctxtldthaddress1.Text

        End Select

    End Sub

    Private Sub chkDPAckBox_CheckedChanged(sender As Object, e As EventArgs) Handles repochkld1.CheckedChanged


        If (loCLMasterControl.FormAction = "") = True Then

            Exit Sub

        End If

        ' The same checkbox editor serves both grids; the bank grid's focused column is tested
        ' first, so the DP grid is examined only when the bank grid's focused column is not
        ' CDBD_ACC_CD.
        If grVwldbankdetails.FocusedColumn.FieldName = "CDBD_ACC_CD" Then



            ' On row handle 0 the tick is undone by writing 0 back to CDBD_ACC_CD, and no UCC code
            ' is set.
            If grVwldbankdetails.FocusedRowHandle = 0 Then

                grVwldbankdetails.SetRowCellValue(grVwldbankdetails.FocusedRowHandle, "CDBD_ACC_CD", 0)

            Else
                ' In other rows a ticked box stamps CLEARCORP; an unticked box stamps the current
                ' FormAction when it is RECL or ENRG, and leaves the code unchanged otherwise.
                If sender.EditValue = CheckState.Checked Then

                    grVwldbankdetails.SetRowCellValue(grVwldbankdetails.FocusedRowHandle, "CDBD_UCC_CODE", "CLEARCORP")

                Else
                    If loCLMasterControl.FormAction = "RECL" Then

                        grVwldbankdetails.SetRowCellValue(grVwldbankdetails.FocusedRowHandle, "CDBD_UCC_CODE", "RECL")

                    Else
                        If loCLMasterControl.FormAction = "ENRG" Then

                            grVwldbankdetails.SetRowCellValue(grVwldbankdetails.FocusedRowHandle, "CDBD_UCC_CODE", "ENRG")

                        End If


                    End If
                End If

            End If

        ElseIf grVwdpdetails.FocusedColumn.FieldName = "CDBD_ACC_CD" Then


            If grVwdpdetails.FocusedRowHandle = 0 Then

                grVwdpdetails.SetRowCellValue(grVwdpdetails.FocusedRowHandle, "CDBD_ACC_CD", 0)

            Else

                ' In the DP grid an unticked box sets UCCPRT01 only under RECL; under any other
                ' action the code stays as it was.
                If sender.EditValue = CheckState.Checked Then

                    grVwdpdetails.SetRowCellValue(grVwdpdetails.FocusedRowHandle, "CDDP_UCC_CODE", "UCCBRK01")

                Else

                    If loCLMasterControl.FormAction = "RECL" Then

                        grVwdpdetails.SetRowCellValue(grVwdpdetails.FocusedRowHandle, "CDDP_UCC_CODE", "UCCPRT01")

                    End If
                End If

            End If

        End If

    End Sub

    Private Sub DateCheck_Validated(sender As Object, e As EventArgs) Handles ddpldpassportissueddate.Validated, ddpldshpassportissuedon.Validated,
     ddpldthpassportissuedon.Validated, ddpelectricitybilldt.Validated, ddpldsaleagreementdt.Validated, ddpldsocietymainbilldt.Validated,
     ddpldgasbilldt.Validated, ddpldinsurancepremiumdt.Validated, ddpldregdleasedt.Validated, ddpldtelephonebilldt.Validated,
     ddpldbankstmtdt.Validated, ddpldotherbilldate.Validated
        If (loCLMasterControl.FormAction = "") = True Then
            Exit Sub

        End If

        ' An empty text or the midnight text of an unset DateTime counts as no date, so nothing is
        ' checked.
        If (sender.Text = "") Or (sender.Text = "12:00:00 AM") Then

            Exit Sub

        End If

        ' The same text is passed twice, so the date is compared only with itself; on failure
        ' focus returns to the editor.
        If CheckDateWithDateTime("Date", sender.Text, sender.Text, "") = False Then
            sender.focus()
        End If

    End Sub

    Private Sub ddpldpassportexpirydate_Validated(sender As Object, e As EventArgs) Handles ddpldpassportexpirydate.Validated

        If (loCLMasterControl.FormAction = "") = True Then

            Exit Sub

        End If

        ' The empty branch deliberately does nothing; only a real expiry date is compared against
        ' the passport issue date.
        If (sender.Text = "") Or (sender.Text = "12:00:00 AM") Then

        Else

            If CheckDateWithDateTime("Passport Expiry Date", sender.Text, ddpldpassportissueddate.Text, "") = False Then

                sender.focus()

            End If

        End If
    End Sub

    Private Sub ddpldshdob_Validated(sender As Object, e As EventArgs) Handles ddpldshdob.Validated

        If (loCLMasterControl.FormAction = "") = True Then
            Exit Sub

        End If

        If (sender.Text.Trim = "") Or (sender.Text = "12:00:00 AM") Then
            Exit Sub
        End If

        If sender.Name = "ddpldshdob" Then
            If ctxtldshname.Text.Trim = "" Then
                XtraMessageBox.Show("Please enter Second Holder Name before Date of Birth.", "Client Details")
                ddpldshdob.Text = ""
                ctxtldshname.Focus()
                Exit Sub
            End If
        ElseIf sender.Name = "ddpldthdob" Then
            If ctxtldthname.Text.Trim = "" Then
                XtraMessageBox.Show("Please enter Third Holder Name before Date of Birth.", "Client Details")
                ddpldthdob.Text = ""
                ctxtldthname.Focus()
                Exit Sub
            End If
        End If

        Dim lsQuery As String = String.Empty
        Dim lsError As String = String.Empty
        lsQuery = String.Empty
        ' The invariant culture fixes the text as dd/MM/yyyy, matching the DD/MM/YYYY mask in
        ' TO_DATE, whatever the client's regional settings.
        Dim lsDob As String = DirectCast(sender, DateEdit).DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        ' TRUNC(SYSDATE) takes today's date from the database server rather than the local clock
        ' and drops its time part, so a DOB equal to today passes.
        lsQuery &= "SELECT TO_DATE('" & lsDob & "','DD/MM/YYYY') DOB, TRUNC(SYSDATE) CURR_DATE FROM DUAL"

        ' When encryption is on, a random number is appended as an SQL comment, the plain query is
        ' logged, and only then is the text encrypted.
        If gSqlEncrypt = 1 Then
            gRandomNo = CStr(Rnd())
            lsQuery = lsQuery & " -- " & gRandomNo
            Logger.WriteLog(LogCategory.Query, "Query : " & lsQuery)
            lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<SQL_ENCRYPTION_KEY>")
        End If

        Dim dtResult As DataTable = clsDataAccess.GetDataTable(lsQuery, gConnectionString, gDBProvider, gDatabases(0), lsError, Nothing)

        ' If the query returns no table or no rows, the future-date check is skipped and the value
        ' is still copied below.
        If dtResult IsNot Nothing Then
            If dtResult.Rows.Count > 0 Then
                ' A DOB later than the server's date stops the handler, so that value is not
                ' copied to the depository controls.
                If CDate(dtResult.Rows(0)("DOB")) > CDate(dtResult.Rows(0)("CURR_DATE")) Then
                    XtraMessageBox.Show("Date of Birth cannot be greater than current date.", "Client Details")
                    Exit Sub
                End If
            End If
        End If

        ' Only the second holder's DOB is copied, using the same Client_Type mapping as the
        ' address copy.
        If sender.Name = "ddpldshdob" Then

            Select Case Client_Type

                Case 2, 3
                    loCLMasterControl.loUsrCDSLDetails.ddpcdslshdob.Text = ddpldshdob.Text

                Case 4, 5
                    loCLMasterControl.loUsrNSDLDetails.ddpnsdlshdob.Text = ddpldshdob.Text

                Case 6, 7
                    loCLMasterControl.loUsrCDSLDetails.ddpcdslshdob.Text = ddpldshdob.Text
                    loCLMasterControl.loUsrNSDLDetails.ddpnsdlshdob.Text = ddpldshdob.Text

            End Select

        End If

        dtResult = Nothing

    End Sub

    Private Sub ctxtldelectricitybillno_Validated(sender As Object, e As EventArgs) Handles ctxtldelectricitybillno.Validated

        If (loCLMasterControl.FormAction = "") = True Then

            Exit Sub

        End If

        ' A bill number is required only once a service provider has been entered; an empty number
        ' then shows a message and takes focus back, but it is not cleared.
        If ctxtldeleserviceprovider.Text.Trim <> "" Then

            If sender.Text.Trim = "" Then

                XtraMessageBox.Show("Please enter Electricity Bill No.", "Client Details")
                sender.Focus()

            Else

            End If
        Else

        End If

    End Sub
#End Region

End Class
