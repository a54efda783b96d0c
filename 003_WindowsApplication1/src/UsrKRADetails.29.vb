Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Disable Warning IDE0060 ' Remove unused parameter
    ''' <summary>
    ''' Shared by four lookup edits. Because sender is an Object, Properties resolves at run time.
    ''' The list loads only while DataSource is Nothing, so a recreated handle neither reloads it
    ''' nor adds duplicate columns.
    ''' </summary>
    Private Sub leckpoaFatherSpouseFlag_HandleCreated(sender As Object, e As System.EventArgs) Handles leshFatherSpouseFlag.HandleCreated, lethFatherSpouseFlag.HandleCreated, leckpoaFatherSpouseFlag.HandleCreated, leckgurFatherSpouseFlag.HandleCreated
        Dim strSql As String = ""
        Dim strErr As String = ""
        Try

            With sender
                If .Properties.DataSource Is Nothing Then
                    strSql = "SELECT * " & vbCrLf
                    strSql += "  FROM CRM_MASTERS " & vbCrLf
                    If gConnectionForEncryption = 1 Then
                        gRandomNo = CStr(Rnd())
                        ' The random number follows "--", so it is a SQL comment and does not
                        ' change the result. The plain query is logged before it is encrypted.
                        strSql = strSql & "--" & gRandomNo
                        Logger.WriteLog(LogCategory.Debug, "Query : " & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, "YOUR_SQL_ENCRYPTION_KEY")
                    End If
                    ' If this call or DefaultView throws, the catch only logs it. DataSource then
                    ' stays Nothing, and the next HandleCreated tries again.
                    .Properties.DataSource = CommonFuncsDLL.GetData(strSql, gDBUserName, gDBPassword, gDBServerNames(0), strErr, gConnectionForEncryption).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("CM_CODE", 10, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("CM_SHORT_NAME", 10, "Account Type"))
                    .Properties.ValueMember = "CM_CODE"
                    .Properties.DisplayMember = "CM_SHORT_NAME"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Columns(0) is CM_CODE, added first above. Hiding it leaves only the short
                    ' name visible while the value is still the code, so keep this index in step
                    ' with the Add order.
                    .Properties.Columns(0).Visible = False

                End If
            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Value and display are both CM_SHORT_NAME, so the stored value is the prefix text itself
    ''' rather than a code.
    ''' </summary>
    Private Sub lecshFatherSpousePrefix_HandleCreated(sender As Object, e As System.EventArgs) Handles leshFatherSpousePrefix.HandleCreated, lethFatherSpousePrefix.HandleCreated, leckpoaFatherSpousePrefix.HandleCreated, leckgurFatherSpousePrefix.HandleCreated
        Dim strSql As String = ""
        Dim strErr As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strSql += "SELECT * " & vbCrLf
                    strSql += "  FROM CRM_MASTERS " & vbCrLf
                    If gConnectionForEncryption = 1 Then
                        gRandomNo = CStr(Rnd())
                        strSql = strSql & "--" & gRandomNo
                        Logger.WriteLog(LogCategory.Debug, "Query : " & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, "YOUR_SQL_ENCRYPTION_KEY")
                    End If

                    .Properties.DataSource = CommonFuncsDLL.GetData(strSql, gDBUserName, gDBPassword, gDBServerNames(0), strErr, gConnectionForEncryption).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("CM_SHORT_NAME", 10, "Prefix"))
                    .Properties.DisplayMember = "CM_SHORT_NAME"
                    .Properties.ValueMember = "CM_SHORT_NAME"
                    ' The text box is hidden, so a prefix can only be picked from the list, never
                    ' typed freely.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' e.Cancel is never set. The message box and the Focus call are the only response, and every
    ''' failure is only logged.
    ''' </summary>
    Private Sub ddpkycDeclarationDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpkycDeclarationDate.Validating
        Try
            Dim strSql As String = ""
            Dim strErr As String = ""
            Dim ldtTable As DataTable
            ' Or evaluates both sides. An empty date or no logged-in user skips the check without
            ' a query.
            If gLoginUser.UserCode = "" Or sender.Text.Trim = "" Then
                Exit Sub
            End If
            strSql = ""
            ' Quotes are doubled to keep the text inside the literal, so 12'Jan becomes 12''Jan.
            ' The subtraction relies on the server converting this text to a date.
            strSql += " Select Sysdate - '" & Me.ddpkycDeclarationDate.Text.Replace("'", "''") & "' LDCDateDiff From Dual "

            If gConnectionForEncryption = 1 Then
                gRandomNo = CStr(Rnd())
                strSql = strSql & "--" & gRandomNo
                Logger.WriteLog(LogCategory.Debug, "Query : " & strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, "YOUR_SQL_ENCRYPTION_KEY")
            End If
            ldtTable = CommonFuncsDLL.GetData(strSql, gDBUserName, gDBPassword, gDBServerNames(0), strErr, gConnectionForEncryption)
            ' An empty result makes Rows(0) throw, and that is logged without a message. A
            ' negative day difference means the declaration date is later than now.
            If CDbl(ldtTable.Rows(0)("LDCDateDiff")) < 0 Then
                Dim ldrRes As DialogResult
                ldrRes = XtraMessageBox.Show(" Declaration Date is Greater than Today Date. ", "KRA")
                sender.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            LogError(ex, Nothing)
        End Try

    End Sub

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' One handler covers all these text fields. Each field's Properties.Tag chooses its rule, and
    ''' the Tag text is joined with cINVALID_CHAR.
    ''' </summary>
    Private Sub ctxtfhkracorrrefid_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtfhkracorrrefid.KeyPress, ctxtfhkraapplno.KeyPress, ctxtfhkracomstatuscommotherdet.KeyPress, ntxtfhkranetworth.KeyPress, ctxtfhkraPFRrefid.KeyPress, ctxtfhkraincorpootherinfo.KeyPress, ctxtfhkraincorpoplace.KeyPress, ctxtfhkraentity.KeyPress, ctxtfhkraadharno.KeyPress, ctxtfhkraoccupationother.KeyPress, ctxtthkrapfrstateother.KeyPress, ctxtthkracorrstateother.KeyPress, ctxtkra1PlaceofBirth.KeyPress, ctxtkra3PlaceofBirth.KeyPress, ctxtkra2PlaceofBirth.KeyPress, ctxtTaxIdNumber.KeyPress, ctxtIPVBranch.KeyPress, ctxtIPVEMPCode.KeyPress, ctxtDeclarationplace.KeyPress, ctxtshlnameaspan.KeyPress, ctxtshmnameaspan.KeyPress, ctxtshfnameaspan.KeyPress, ctxtthlnameaspan.KeyPress, ctxtthmnameaspan.KeyPress, ctxtthfnameaspan.KeyPress, ctxtfhlnameaspan.KeyPress, ctxtfhmnameaspan.KeyPress, ctxtfhfnameaspan.KeyPress
        Try
            Dim vlrValidationRule As New clsValidate.CustomValidationRule
            Dim lblnResult As Boolean
            ' A Tag of Nothing concatenates as an empty string, leaving just cINVALID_CHAR.
            lblnResult = vlrValidationRule.Validate(sender, e.KeyChar, sender.Properties.Tag & clsValidate.cINVALID_CHAR, "", False)
            If Not lblnResult Then
                ' Chr(0) cancels the typed character. If Validate throws, the key passes through
                ' unchanged after logging.
                e.KeyChar = (Chr(0))
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

End Class
