' Keeps the general-info fields of the user control in step with the CDSL, NSDL and KRA detail
' controls held in mInfo, copying values as each field is validated. The account type in
' mInfo.lnAccounttype decides which detail controls get the value. The branch handler first checks
' the typed code against bse_branch_mst through DbHelperUsr.mSearch and cancels the edit when no
' row comes back. Each handler returns at once while mInfo.cUsercode is empty, and sends any
' exception to ErrorHandler. Option Compare Text makes every string comparison here
' case-insensitive, so a typed "mr" matches "MR".
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leGenprefix_Validating(sender As Object, e As CancelEventArgs) Handles leGenprefix.Validating
        ' With an empty cUsercode the handler does nothing, so no detail control is changed.
        If mInfo.cUsercode = "" Then
            Exit Sub
        End If

        Try
            ' Account types 2, 3, 6 and 7 update both the CDSL title and gender and the KRA
            ' gender. Types 1, 4 and 5 update only the KRA gender.
            If mInfo.lnAccounttype = 2 Or mInfo.lnAccounttype = 3 Or mInfo.lnAccounttype = 6 Or mInfo.lnAccounttype = 7 Then
                mInfo.loUsrCDSLDetails.CheckLength(sender, e)
                ' The CDSL prefix validator runs with this control's sender and e both before and
                ' after the title is copied. Any e.Cancel it sets therefore applies to this
                ' field's validation.
                mInfo.loUsrCDSLDetails.leCDSLPrefix_Validating(sender, e)
                mInfo.loUsrCDSLDetails.cTxtcdsltitle.EditValue = leGenprefix.Text
                mInfo.loUsrCDSLDetails.cTxtcdsltitle.Text = leGenprefix.Text
                mInfo.loUsrCDSLDetails.leCDSLPrefix_Validating(sender, e)
                ' Text is trimmed before comparing, so " Mrs " maps to FEMALE. A prefix outside
                ' MR, DR, MRS, MISS and M/S leaves the gender fields unchanged.
                If leGenprefix.Text.Trim() = "MR" Or leGenprefix.Text.Trim() = "DR" Then
                    mInfo.loUsrCDSLDetails.lecdslsex.EditValue = "MALE"
                    mInfo.loUsrCDSLDetails.lecdslsex.Text = "MALE"
                    mInfo.loUsrKRADetails.lefhkragender.EditValue = "MALE"
                ElseIf leGenprefix.Text.Trim() = "MRS" Or leGenprefix.Text.Trim() = "MISS" Then
                    mInfo.loUsrCDSLDetails.lecdslsex.EditValue = "FEMALE"
                    mInfo.loUsrCDSLDetails.lecdslsex.Text = "FEMALE"
                    mInfo.loUsrKRADetails.lefhkragender.EditValue = "FEMALE"
                ElseIf leGenprefix.Text.Trim() = "M/S" Then
                    mInfo.loUsrCDSLDetails.lecdslsex.EditValue = "OTHERS"
                    mInfo.loUsrCDSLDetails.lecdslsex.Text = "OTHERS"
                    mInfo.loUsrKRADetails.lefhkragender.EditValue = "OTHERS"
                End If
            ElseIf mInfo.lnAccounttype = 1 Or mInfo.lnAccounttype = 4 Or mInfo.lnAccounttype = 5 Then
                If leGenprefix.Text.Trim() = "MR" Or leGenprefix.Text.Trim() = "DR" Then
                    mInfo.loUsrKRADetails.lefhkragender.EditValue = "MALE"
                ElseIf leGenprefix.Text.Trim() = "MRS" Or leGenprefix.Text.Trim() = "MISS" Then
                    mInfo.loUsrKRADetails.lefhkragender.EditValue = "FEMALE"
                ElseIf leGenprefix.Text.Trim() = "M/S" Then
                    mInfo.loUsrKRADetails.lefhkragender.EditValue = "OTHERS"
                End If

            End If
        Catch ex As Exception
            ' Errors are reported rather than rethrown, and e.Cancel keeps whatever value it
            ' already had.
            ErrorHandler(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtGenCommonBranch_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGenCommonBranch.Validating
        Try
            If mInfo.cUsercode = "" Then
                Exit Sub
            End If
            Dim cSql As String = ""
            Dim cMessage As String = ""
            ' Only rows with DELETION_FLAG '0' count as valid branches. Single quotes in the typed
            ' code are doubled, so O'K is sent as O''K.
            cSql += "Select branch_desc, BRANCH_CODE from bse_branch_mst where DELETION_FLAG ='0'"
            cSql = cSql & " and Branch_Code='" & ctxtGenCommonBranch.Text.Replace("'", "''") & "'"
            ' Associate clients get an extra access_code condition built by GetAccessFilter.
            If lnClientType = ClientType.lnAssociate Then
                cSql += GetAccessFilter(" And access_code =", "")
            End If
            ' For the EKYC source the query is logged, encrypted with
            ' CommonCryptoEngine.EncryptSql, logged again, and then handed to mSearch along with
            ' cSource.
            If cSource = "EKYC" Then
                cRandomKey = CStr(Rnd())
                cSql = cSql & " And " & cRandomKey
                Logger.WriteLog(LogCategory.EKYCTrace, "Inside EKYC process, the branch query :" & cSql)
                cSql = CommonCryptoEngine.EncryptSql(cSql, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.EKYCTrace, "After Encryption of query for EKYC process " & cSql)
            End If
            Dim loDs As DataTable = DbHelperUsr.mSearch(cSql, csfn, mConstr, oDbArgs(0), cMessage, cSource)

            If Not loDs Is Nothing Then
                Select Case True
                    ' When no branch matches, a message is shown, e.Cancel keeps focus on the
                    ' field, and nothing is copied.
                    Case loDs.Rows.Count = 0
                        Dim loFrmRes As DialogResult
                        loFrmRes = XtraMessageBox.Show("Branch Code is not Valid,Please check List of Branch", "CDSL KRA")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                End Select
            End If

            ' In ADD mode the typed text is copied as entered. Types 2 and 3 go to CDSL, 4 to
            ' NSDL, and 6 and 7 to both. Types 1 and 5 copy nothing.
            If cFormMode = "ADD" And mInfo.cUsercode <> "" Then

                If mInfo.lnAccounttype = 2 Or mInfo.lnAccounttype = 3 Then
                    mInfo.loUsrCDSLDetails.ctxtcdslbranchcode.Text = sender.Text
                ElseIf mInfo.lnAccounttype = 4 Then
                    mInfo.loUsrNSDLDetails.ctxtnsdlbranch.Text = sender.Text
                ElseIf mInfo.lnAccounttype = 6 Then
                    mInfo.loUsrCDSLDetails.ctxtcdslbranchcode.Text = sender.Text
                    mInfo.loUsrNSDLDetails.ctxtnsdlbranch.Text = sender.Text
                ElseIf mInfo.lnAccounttype = 7 Then
                    mInfo.loUsrCDSLDetails.ctxtcdslbranchcode.Text = sender.Text
                    mInfo.loUsrNSDLDetails.ctxtnsdlbranch.Text = sender.Text
                End If

            Else
                ' In DUPLICAT or EDIT state the branch_code of the first returned row is copied
                ' instead of the typed text, using the same type-to-control mapping.
                If (oFormState(16) = "DUPLICAT" Or oFormState(16) = "EDIT") And mInfo.cUsercode <> "" Then

                    If mInfo.lnAccounttype = 2 Then
                        mInfo.loUsrCDSLDetails.ctxtcdslbranchcode.Text = loDs.Rows(0)("branch_code").ToString()
                    ElseIf mInfo.lnAccounttype = 3 Then
                        mInfo.loUsrCDSLDetails.ctxtcdslbranchcode.Text = loDs.Rows(0)("branch_code").ToString()
                    ElseIf mInfo.lnAccounttype = 4 Then
                        mInfo.loUsrNSDLDetails.ctxtnsdlbranch.Text = loDs.Rows(0)("branch_code").ToString()
                    ElseIf mInfo.lnAccounttype = 6 Then
                        mInfo.loUsrCDSLDetails.ctxtcdslbranchcode.Text = loDs.Rows(0)("branch_code").ToString()
                        mInfo.loUsrNSDLDetails.ctxtnsdlbranch.Text = loDs.Rows(0)("branch_code").ToString()
                    ElseIf mInfo.lnAccounttype = 7 Then
                        mInfo.loUsrCDSLDetails.ctxtcdslbranchcode.Text = loDs.Rows(0)("branch_code").ToString()
                        mInfo.loUsrNSDLDetails.ctxtnsdlbranch.Text = loDs.Rows(0)("branch_code").ToString()
                    End If
                End If
            End If
            ' This check sits outside the ADD/EDIT branch. When oFormState(16) is "52", account
            ' types 1, 3 and 5 also copy the branch to the KRA IPV branch field reached through
            ' loMainForm.
            If oFormState(16) = "52" Then
                If mInfo.lnAccounttype = 1 Or mInfo.lnAccounttype = 3 Or mInfo.lnAccounttype = 5 Then
                    loMainForm.loUsrOtherMenu.loUsrKRADetails.ctxtIPVBranch.Text = ctxtGenCommonBranch.Text
                End If
            End If
        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtGenfathername_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGenfathername.Validating
        Try
            If mInfo.cUsercode = "" Then
                Exit Sub
            End If
            ' The trimmed father name goes to CDSL for types 2 and 3, to NSDL for 4 and 5, and to
            ' both for 6 and 7. Type 1 copies nothing.
            If mInfo.lnAccounttype = 2 Or mInfo.lnAccounttype = 3 Then
                mInfo.loUsrCDSLDetails.ctxtcdslfatherhusbandname.Text = Me.ctxtGenfathername.Text.Trim()
            ElseIf mInfo.lnAccounttype = 4 Or mInfo.lnAccounttype = 5 Then
                mInfo.loUsrNSDLDetails.ctxtnsdlfatherhusbandname.Text = Me.ctxtGenfathername.Text.Trim()
            ElseIf mInfo.lnAccounttype = 6 Or mInfo.lnAccounttype = 7 Then
                mInfo.loUsrCDSLDetails.ctxtcdslfatherhusbandname.Text = Me.ctxtGenfathername.Text.Trim()
                mInfo.loUsrNSDLDetails.ctxtnsdlfatherhusbandname.Text = Me.ctxtGenfathername.Text.Trim()
            End If
        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

End Class
