' Runs bank account verification for the focused row of the bank-details grid and mirrors guardian
' city and state edits into the CDSL details control. The verification handler reads the first DP
' record for the current customer, checks for an existing verification record, and only calls the
' bank-response service when none exists. It then writes the stored status, response and reason
' back into the grid. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports System.Diagnostics
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Connection holder passed into every ekyc call; it also supplies gcErrormessage when no bank
    ''' response is returned.
    ''' </summary>
    Dim moCLevel As clientlevel.Cliole
    Dim moZENSATRO As TORVEDOR.clsClientMaster
    Dim moEkyc As ekyc.ekycdata


    ''' <summary>
    ''' The DP lookup runs before the focused row is checked, so a customer with no DP rows is
    ''' stopped here even when no grid row is focused.
    ''' </summary>
    Private Sub Repobpennydrop1_ButtonPressed(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Repobpennydrop1.ButtonPressed
        Try
            Dim loConnectionString As Object = ldconnectionstring()
            ' The connection is set up before any service call, since each later ekyc call
            ' receives moCLevel.
            moCLevel.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
            Dim lnRowIndex As Integer = grVwldbankdetails.FocusedRowHandle
            Dim lcResponse As String = moZENSATRO.getnsdlclientdetails(gnCus_Code, 6, "", "", CStr(1))
            Dim lotblDpDet As DataTable = goLD.gfDataTable(lcResponse, goLD.tblDpDet1)
            If lotblDpDet.Rows.Count = 0 Then
                XtraMessageBox.Show("No DP available for Bank Account Verification!.Kindly Contact Backoffice/Rahul Verma/Suresh")
                Return
            End If
            ' Only the first DP row is used when several are returned.
            Dim DPID As String = lotblDpDet.Rows(0)(goLD.SDPID).ToString().Trim()

            ' A negative handle means no data row is focused, so nothing is verified or written
            ' back.
            If lnRowIndex >= 0 Then
                Dim lcBankAcc = Convert.ToString(grVwldbankdetails.GetRowCellValue(lnRowIndex, lnACCONO)).Trim()
                Dim lcbankid = Convert.ToString(grVwldbankdetails.GetRowCellValue(lnRowIndex, lnBankID)).Trim()
                Dim lcIFSC = Convert.ToString(grVwldbankdetails.GetRowCellValue(lnRowIndex, lnIFSCcode)).Trim()
                Dim pennydropcountresult As DataTable = Nothing
                ' Each ekyc call is wrapped by checkconnection(True) before it and
                ' checkconnection(False) after it; later calls repeat this pairing.
                loConnectionString = checkconnection(True)
                pennydropcountresult = moEkyc.getPennydropcount(moCLevel, lcBankAcc, lcbankid, True, "")
                loConnectionString = checkconnection(False)

                ' An existing record means verification was already started, so the grid is filled
                ' from that record instead of calling the service again.
                If pennydropcountresult Is Nothing OrElse pennydropcountresult.Rows.Count = 0 Then
                    Dim response As String = String.Empty
                    loConnectionString = checkconnection(True)
                    Dim dtResponse As DataTable = moEkyc.getbankresponce(moCLevel, lcBankAcc, lcbankid, lcIFSC, DPID, response, True, True)
                    loConnectionString = checkconnection(False)

                    If dtResponse IsNot Nothing Then
                        ' A holder-name column takes precedence over lcReason; with neither column
                        ' present, no message is shown, but the record is still re-read.
                        If dtResponse.Rows.Count > 0 And dtResponse.Columns.Contains("lcAccount_holder_name") Then
                            ' Because comparison is case-insensitive, "name matched" also becomes
                            ' "Success".
                            If Trim(dtResponse.Rows(0)("lcAccount_holder_name")) = "Name Matched" Then
                                dtResponse.Rows(0)("lcAccount_holder_name") = "Success"
                            End If
                            Dim xtraresult = XtraMessageBox.Show("Reason:- " & dtResponse.Rows(0)("lcAccount_holder_name"), "Bank Account Verified", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf dtResponse.Rows.Count > 0 AndAlso dtResponse.Columns.Contains("lcReason") Then

                            ' Any reason other than this exact text, in any casing, is shown as
                            ' "Verified".
                            If dtResponse.Rows(0)("lcReason") = "Invalid Account number" Then
                                dtResponse.Rows(0)("lcReason") = "Invalid Account number and IFSC Code combination"
                            Else
                                dtResponse.Rows(0)("lcReason") = "Verified"
                            End If
                            Dim xtraresult = XtraMessageBox.Show("Reason:- " & dtResponse.Rows(0)("lcReason"), "Bank Account Verified", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                        ' The record is queried again so the grid shows the status as stored after
                        ' the call; if no row comes back, the grid is left unchanged.
                        loConnectionString = checkconnection(True)
                        Dim lcresultbank As DataTable = moEkyc.getPennydropcount(moCLevel, lcBankAcc, lcbankid, True, "")
                        loConnectionString = checkconnection(False)
                        If lcresultbank IsNot Nothing AndAlso lcresultbank.Rows.Count > 0 Then
                            grVwldbankdetails.SetRowCellValue(lnRowIndex, lnAccoverifyST, lcresultbank.Rows(0)(lcpennydrop))
                            grVwldbankdetails.SetRowCellValue(lnRowIndex, lnAccVerificationResp, lcresultbank.Rows(0)(lcpennyresp))
                            grVwldbankdetails.SetRowCellValue(lnRowIndex, lnAccVeriReason, lcresultbank.Rows(0)(lcpennyreason))

                        End If
                    Else
                        ' A Nothing result is reported as the service being down, with the
                        ' connection's error message appended.
                        Dim xtraresult = XtraMessageBox.Show("Bank Verification service is down." & vbCrLf & moCLevel.gcErrormessage, "Bank Account Verified", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                Else
                    Dim xtraresult = XtraMessageBox.Show("This account already Initiate for verification", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    grVwldbankdetails.SetRowCellValue(lnRowIndex, lnAccoverifyST, pennydropcountresult.Rows(0)(lcpennydrop))
                    grVwldbankdetails.SetRowCellValue(lnRowIndex, lnAccVerificationResp, pennydropcountresult.Rows(0)(lcpennyresp))
                    grVwldbankdetails.SetRowCellValue(lnRowIndex, lnAccVeriReason, pennydropcountresult.Rows(0)(lcpennyreason))

                End If
            End If
        Catch ex As Exception
            ' Failures are only logged, never shown to the user, so a failed verification leaves
            ' the grid as it was.
            goLD.gWriteErrorLog(ex.StackTrace, Me)
            goLD.gWriteErrorLog(ex.InnerException, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the guardian city to the CDSL guardian city only when a guardian relation is set, the
    ''' text is non-empty and gnCus_Code is 2 or 3; clearing the field never clears the copy.
    ''' </summary>
    Private Sub ctxtldguarCity_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldguarCity.Validating
        If goMainForm.GuardianRelation = "" Then


        Else
            If sender.Text = "" Then


            Else
                Select Case gnCus_Code
                    Case 2, 3
                        goMainForm.loUsrCDSLDetails.ctxtcdslguardiancity.Text = sender.Text
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the city handler, applied to the guardian state field.
    ''' </summary>
    Private Sub ctxtldguarState_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldguarState.Validating
        If goMainForm.GuardianRelation = "" Then



        Else
            If sender.Text = "" Then


            Else
                Select Case gnCus_Code
                    Case 2, 3
                        goMainForm.loUsrCDSLDetails.ctxtcdslguardianstate.Text = sender.Text
                End Select
            End If
        End If
    End Sub


End Class
