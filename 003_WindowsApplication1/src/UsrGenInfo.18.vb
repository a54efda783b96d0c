' Validation handlers for the general-info tab copy what the user enters there into the depository
' detail tabs held by loUsrDP, and for NRI into the KRA details. The branch handler looks the code
' up in the branch master and either rejects it or copies it. The father-name handler copies the
' trimmed name without checking it. Both do nothing until loUsrDP.strUserType is set. Option
' Compare Text makes every string comparison here, such as "BKOFF" or "NRI", ignore case.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Validates the branch code against the branch master and keeps focus in the box when no
    ''' active branch matches. On success it fills the LD, CDSL and NSDL branch fields that match
    ''' the account type.
    ''' </summary>
    Private Sub ctxtGenCommonBranch_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGenCommonBranch.Validating
        Try
            ' An empty user type means no validation, no lookup and no copying.
            If loUsrDP.strUserType = "" Then Return
            Dim dt As DataTable
            Dim strCriteria1 As String = String.Empty
            Dim strRetMsg As String = String.Empty
            ' The branch must be effective today. From a fixed cutover date the expiry is read
            ' from newEXPirydate, and before it from expirydate. A null expiry counts as a
            ' far-future date, so the branch never lapses.
            strCriteria1 &= " trunc(sysdate)>=effectivefromdate and trunc(sysdate)<=case when trunc(sysdate) >=to_date('13-07-2024','DD/MM/RRRR')  then Nvl(newEXPirydate,to_date('01/01/3999','DD/MM/RRRR'))"
            strCriteria1 &= " else Nvl(expirydate,to_date('01/01/3999','DD/MM/RRRR'))"
            strCriteria1 &= " end"
            ' Doubling single quotes keeps a code such as O'X inside the SQL string literal.
            strCriteria1 = strCriteria1 & " and branch_code = '" & ctxtGenCommonBranch.Text.Replace("'", "''") & "'"


            ' With the DP parameter type, a depository filter is appended to the criteria.
            If gblPARA_NAME = gblParaTypes.DP Then strCriteria1 &= AddDepositoryParameter("DPMASTER", "CDSL")
            If CDblDPType = 1 Then
                strSQLQueryVar = CStr(Rnd())
                strCriteria1 = strCriteria1 & " and DPMDPPOSID = '" & strSQLQueryVar
                ' The criteria are logged before encryption, so the log holds them in readable
                ' form.
                Logger.WriteLog(LogCategory.Information, "ctxtGenCommonBranch_Validating " & strCriteria1)
                ' Only this DP type encrypts the criteria, and the same type value is passed to
                ' the lookup below.
                strCriteria1 = CommonCryptoEngine.EncryptSql(strCriteria1, "SQL_ENCRYPTION_KEY")
            End If
            dt = CommonBL.GetBranchListFromBranchMaster(strCriteria1, gblDBName, gblDBUser, gblDBConnection(0), strRetMsg, CDblDPType)
            If dt IsNot Nothing Then dt.Dispose()


            If Not dt Is Nothing Then
                ' With no matching row the message is shown, e.Cancel blocks leaving the field,
                ' and focus returns to it.
                If dt.Rows.Count = 0 Then
                    Dim result As DialogResult = XtraMessageBox.Show("Invalid Branch Code", "<Gen. Info.>")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                Else
                    ' In modify mode a back-office user's typed code is copied as-is. Account
                    ' types 1 to 7 act as sums of 1 for LD, 2 for CDSL and 4 for NSDL. For
                    ' example, 5 = 1 + 4 fills the LD and NSDL fields. Other values copy nothing.
                    If gblModify = "M" And loUsrDP.strUserType = "BKOFF" Then
                        If loUsrDP.leAcType.EditValue = 1 Then
                            loUsrDP.loUsrLDDetails.ctxtldbranchcode.Text = sender.Text
                        ElseIf loUsrDP.leAcType.EditValue = 2 Then
                            loUsrDP.loUsrCDSLDetails.ctxtcdslbranchcode.Text = sender.Text
                        ElseIf loUsrDP.leAcType.EditValue = 3 Then
                            loUsrDP.loUsrLDDetails.ctxtldbranchcode.Text = sender.Text
                            loUsrDP.loUsrCDSLDetails.ctxtcdslbranchcode.Text = sender.Text
                        ElseIf loUsrDP.leAcType.EditValue = 4 Then
                            loUsrDP.loUsrNSDLDetails.ctxtnsdlbranch.Text = sender.Text
                        ElseIf loUsrDP.leAcType.EditValue = 5 Then
                            loUsrDP.loUsrLDDetails.ctxtldbranchcode.Text = sender.Text
                            loUsrDP.loUsrNSDLDetails.ctxtnsdlbranch.Text = sender.Text
                        ElseIf loUsrDP.leAcType.EditValue = 6 Then
                            loUsrDP.loUsrCDSLDetails.ctxtcdslbranchcode.Text = sender.Text
                            loUsrDP.loUsrNSDLDetails.ctxtnsdlbranch.Text = sender.Text
                        ElseIf loUsrDP.leAcType.EditValue = 7 Then
                            loUsrDP.loUsrLDDetails.ctxtldbranchcode.Text = sender.Text
                            loUsrDP.loUsrCDSLDetails.ctxtcdslbranchcode.Text = sender.Text
                            loUsrDP.loUsrNSDLDetails.ctxtnsdlbranch.Text = sender.Text
                        End If
                    Else
                        ' Outside modify mode, and only for these two forms with a back-office
                        ' user, each depository's own code comes from the first returned row
                        ' rather than the typed text. The account-type mapping is the same as
                        ' above.
                        If (gblParams(16) = "frmIssueofDPPH" Or gblParams(16) = "frmModifyCL") And loUsrDP.strUserType = "BKOFF" Then
                            If loUsrDP.leAcType.EditValue = 1 Then
                                loUsrDP.loUsrLDDetails.ctxtldbranchcode.Text = dt.Rows(0)("ld_branch_code").ToString()
                            ElseIf loUsrDP.leAcType.EditValue = 2 Then
                                loUsrDP.loUsrCDSLDetails.ctxtcdslbranchcode.Text = dt.Rows(0)("cdsl_branch_code").ToString()
                            ElseIf loUsrDP.leAcType.EditValue = 3 Then
                                loUsrDP.loUsrLDDetails.ctxtldbranchcode.Text = dt.Rows(0)("ld_branch_code").ToString()
                                loUsrDP.loUsrCDSLDetails.ctxtcdslbranchcode.Text = dt.Rows(0)("cdsl_branch_code").ToString()
                            ElseIf loUsrDP.leAcType.EditValue = 4 Then
                                loUsrDP.loUsrNSDLDetails.ctxtnsdlbranch.Text = dt.Rows(0)("nsdl_branch_code").ToString()
                            ElseIf loUsrDP.leAcType.EditValue = 5 Then
                                loUsrDP.loUsrLDDetails.ctxtldbranchcode.Text = dt.Rows(0)("ld_branch_code").ToString()
                                loUsrDP.loUsrNSDLDetails.ctxtnsdlbranch.Text = dt.Rows(0)("nsdl_branch_code").ToString()
                            ElseIf loUsrDP.leAcType.EditValue = 6 Then
                                loUsrDP.loUsrCDSLDetails.ctxtcdslbranchcode.Text = dt.Rows(0)("cdsl_branch_code").ToString()
                                loUsrDP.loUsrNSDLDetails.ctxtnsdlbranch.Text = dt.Rows(0)("nsdl_branch_code").ToString()
                            ElseIf loUsrDP.leAcType.EditValue = 7 Then
                                loUsrDP.loUsrLDDetails.ctxtldbranchcode.Text = dt.Rows(0)("ld_branch_code").ToString()
                                loUsrDP.loUsrCDSLDetails.ctxtcdslbranchcode.Text = dt.Rows(0)("cdsl_branch_code").ToString()
                                loUsrDP.loUsrNSDLDetails.ctxtnsdlbranch.Text = dt.Rows(0)("nsdl_branch_code").ToString()
                            End If
                        End If
                    End If
                End If
            End If
            ' Only reached when the branch was not rejected. NRI entries for company types 1, 3 or
            ' 5 also fill the KRA IPV branch.
            If gblParams(16) = "NRI" Then
                If giCOMPANY_TYPE = 1 Or giCOMPANY_TYPE = 3 Or giCOMPANY_TYPE = 5 Then
                    loUsrkra.loKRA.loUsrKRADetails.ctxtIPVBranch.Text = DirectCast(ctxtGenCommonBranch, DevExpress.XtraEditors.TextEdit).Text
                End If
            End If
        Catch oEr As Exception
            ' Errors go to HandleError and e.Cancel stays unset, so focus may leave the field.
            HandleError(oEr, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the trimmed father or husband name to the depository tabs. Types 2 and 3 fill CDSL, 4
    ''' and 5 fill NSDL, and 6 and 7 fill both. Type 1 or any other value copies nothing, and the
    ''' field is never rejected.
    ''' </summary>
    Private Sub ctxtGenfathername_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGenfathername.Validating
        Try
            ' No user type yet means nothing is copied.
            If loUsrDP.strUserType = "" Then Return
            If loUsrDP.leAcType.EditValue = 2 Or loUsrDP.leAcType.EditValue = 3 Then
                loUsrDP.loUsrCDSLDetails.ctxtcdslfatherhusbandname.Text = ctxtGenfathername.Text.Trim
            ElseIf loUsrDP.leAcType.EditValue = 4 Or loUsrDP.leAcType.EditValue = 5 Then
                loUsrDP.loUsrNSDLDetails.ctxtnsdlfatherhusbandname.Text = ctxtGenfathername.Text.Trim
            ElseIf loUsrDP.leAcType.EditValue = 6 Or loUsrDP.leAcType.EditValue = 7 Then
                loUsrDP.loUsrCDSLDetails.ctxtcdslfatherhusbandname.Text = ctxtGenfathername.Text.Trim
                loUsrDP.loUsrNSDLDetails.ctxtnsdlfatherhusbandname.Text = ctxtGenfathername.Text.Trim
            End If
        Catch ex As Exception
            ' Errors are reported through HandleError without cancelling validation.
            HandleError(ex, Nothing)
        End Try
    End Sub
End Class
