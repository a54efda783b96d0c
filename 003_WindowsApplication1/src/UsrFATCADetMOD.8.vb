' Validation handlers for a tax-payer details control with three groups of fields: the main group
' and the groups whose control names carry SH and TH. When one of the twelve tax-payer ID boxes
' loses focus holding text, its matching reason lookup is set to "%" and its remark box is cleared
' and locked. When one of the three CRS declaration date pickers loses focus, the entered date is
' sent to the database with the client identity records, and focus is held if it is later than
' FROM_DATE on the first returned row. Both handlers read shared values from CommVal. Option
' Compare Text makes every string comparison here case-insensitive, including the control-name
' matches and the "Y" flag test.
Option Compare Text
Imports TORVEDOR.CCMDECLib
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Xpo
Imports DevExpress.XtraGrid.Columns
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity

Partial Public Class UsrFATCADetMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves all twelve ID boxes and finds the source by comparing sender.name with
    ''' each box's name; sender is typed Object, so .Text and .name are resolved late-bound at run
    ''' time. Blank or all-space text does nothing, so clearing an ID later does not re-enable its
    ''' remark box or reset the reason. For example, typing an ID into ctxtFatcaTaxPayID2 sets
    ''' leTaxPayReason2 to "%" and empties and disables ctxtFatcaTaxpay2remark.
    ''' </summary>
    Private Sub ctxtFatcaSHTaxPayID1_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtFatcaSHTaxPayID2.Validating, ctxtFatcaSHTaxPayID3.Validating, ctxtFatcaSHTaxPayID4.Validating, ctxtFatcaTHTaxPayID2.Validating, ctxtFatcaTHTaxPayID3.Validating, ctxtFatcaTHTaxPayID4.Validating, ctxtFatcaTHTaxPayID1.Validating, ctxtFatcaSHTaxPayID1.Validating, ctxtFatcaTaxPayID1.Validating, ctxtFatcaTaxPayID2.Validating, ctxtFatcaTaxPayID3.Validating, ctxtFatcaTaxPayID4.Validating
        If sender.Text.Trim <> "" Then
            ' Each group's edits sit in their own If chain; a sender matches at most one name
            ' across the three chains, so the other chains only run their comparisons and change
            ' nothing.
            If sender.name = ctxtFatcaTaxPayID1.Name Then
                'add 20230314[S]
                leTaxPayReason1.EditValue = "%"
                leTaxPayReason1.Text = "%"
                ctxtFatcaTaxpay1remark.Text = ""
                ' The remark is emptied before it is disabled, so no old remark text stays behind
                ' in a box the user can no longer edit.
                ctxtFatcaTaxpay1remark.Enabled = False
                'add 20230314[E]
            ElseIf sender.name = ctxtFatcaTaxPayID2.Name Then
                'add 20230314[S]
                leTaxPayReason2.EditValue = "%"
                leTaxPayReason2.Text = "%"
                ctxtFatcaTaxpay2remark.Text = ""
                ctxtFatcaTaxpay2remark.Enabled = False
                'add 20230314[E]
            ElseIf sender.name = ctxtFatcaTaxPayID3.Name Then
                'add 20230314[S]
                leTaxPayReason3.EditValue = "%"
                leTaxPayReason3.Text = "%"
                ctxtFatcaTaxpay3remark.Text = ""
                ctxtFatcaTaxpay3remark.Enabled = False
                'add 20230314[E]
            ElseIf sender.name = ctxtFatcaTaxPayID4.Name Then
                'add 20230314[S]
                leTaxPayReason4.EditValue = "%"
                leTaxPayReason4.Text = "%"
                ctxtFatcaTaxpay4remark.Text = ""
                ctxtFatcaTaxpay4remark.Enabled = False
                'add 20230314[E]
            End If
            'add 20230314[S]
            If sender.name = ctxtFatcaSHTaxPayID1.Name Then
                leSHTaxPayReason1.EditValue = "%"
                leSHTaxPayReason1.Text = "%"
                ctxtSHFatcaTaxpay1remark.Text = ""
                ctxtSHFatcaTaxpay1remark.Enabled = False
            ElseIf sender.name = ctxtFatcaSHTaxPayID2.Name Then
                leSHTaxPayReason2.EditValue = "%"
                leSHTaxPayReason2.Text = "%"
                ctxtSHFatcaTaxpay2remark.Text = ""
                ctxtSHFatcaTaxpay2remark.Enabled = False
            ElseIf sender.name = ctxtFatcaSHTaxPayID3.Name Then
                leSHTaxPayReason3.EditValue = "%"
                leSHTaxPayReason3.Text = "%"
                ctxtSHFatcaTaxpay3remark.Text = ""
                ctxtSHFatcaTaxpay3remark.Enabled = False
            ElseIf sender.name = ctxtFatcaSHTaxPayID4.Name Then
                leSHTaxPayReason4.EditValue = "%"
                leSHTaxPayReason4.Text = "%"
                ctxtSHFatcaTaxpay4remark.Text = ""
                ctxtSHFatcaTaxpay4remark.Enabled = False
            End If
            'add 20230314[E]

            'add 20230404[S]
            If sender.name = ctxtFatcaTHTaxPayID1.Name Then
                leTHTaxPayReason1.EditValue = "%"
                leTHTaxPayReason1.Text = "%"
                ctxtTHFatcaTaxpay1remark.Text = ""
                ctxtTHFatcaTaxpay1remark.Enabled = False
            ElseIf sender.name = ctxtFatcaTHTaxPayID2.Name Then
                leTHTaxPayReason2.EditValue = "%"
                leTHTaxPayReason2.Text = "%"
                ctxtTHFatcaTaxpay2remark.Text = ""
                ctxtTHFatcaTaxpay2remark.Enabled = False
            ElseIf sender.name = ctxtFatcaTHTaxPayID3.Name Then
                leTHTaxPayReason3.EditValue = "%"
                leTHTaxPayReason3.Text = "%"
                ctxtTHFatcaTaxpay3remark.Text = ""
                ctxtTHFatcaTaxpay3remark.Enabled = False
            ElseIf sender.name = ctxtFatcaTHTaxPayID4.Name Then
                leTHTaxPayReason4.EditValue = "%"
                leTHTaxPayReason4.Text = "%"
                ctxtTHFatcaTaxpay4remark.Text = ""
                ctxtTHFatcaTaxpay4remark.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by the three declaration pickers and dispatched by name, like the handler above. Any
    ''' exception is only logged, so e.Cancel stays False and the user may leave the picker when the
    ''' lookup fails.
    ''' </summary>
    Private Sub ddpCRSDeclaration_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ddpCRSDeclaration.Validating, ddpSHCRSDeclaration.Validating, ddpTHCRSDeclaration.Validating
        Try
            'add 20230905 check crs declaration not later than tin issue date[S]
            Dim sql As String = ""
            ' No check runs while no client code is loaded or while the picker is blank.
            If CommVal.ClientCode = "" Or sender.Text.Trim = "" Then Exit Sub
            Dim datCltIdent As DataTable
            Dim errorMsg As String = ""
            If sender.name = ddpCRSDeclaration.Name Then
                sql = ""
                ' The database parses the picker text with to_date in DD/MM/YYYY form and returns
                ' it as CRSD next to each FROM_DATE; single quotes are doubled so a quote typed in
                ' the text cannot end the literal, for example O'x is sent as O''x.
                sql = sql & " select to_date('" & ddpCRSDeclaration.Text.Replace("'", "''") & "', 'DD/MM/YYYY') CRSD, FROM_DATE from ccm_client_identity where IDENT_TYPE_ID = '07'"
                ' When GLB_TR_INQ is "Y", a random salt is added after "--" as a SQL line comment,
                ' so query results are unchanged but each encrypted text differs; the query is
                ' logged at debug level before and after encryption, and the same flag is passed
                ' to the fetch call.
                If CommVal.GLB_TR_INQ = "Y" Then
                    ' Rnd returns a Single from 0 up to but not including 1, and CStr turns it
                    ' into text such as "0.7055475".
                    CommVal.SqlSalt = CStr(Rnd())
                    sql = sql & "--" & CommVal.SqlSalt
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Plain SQL: " & sql)
                    sql = CCMService.Common.CommonCryptoEngine.EncryptSql(sql, "<sql-encryption-key>")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted SQL: " & sql)
                End If
                datCltIdent = CommFunc.GetClientIdentityDataTable(sql, CommVal.DBConnStr, CommVal.LoginUser, CommVal.ServerList(0), errorMsg, CommVal.GLB_TR_INQ)
                ' Only the first row is compared, after CDate converts both columns. The test is a
                ' strict greater-than, so a declaration on the same day as FROM_DATE passes and
                ' one a day later is rejected.
                If CDate(datCltIdent.Rows(0)("CRSD")) > CDate(datCltIdent.Rows(0)("FROM_DATE")) Then
                    Dim result As System.Windows.Forms.DialogResult
                    result = DevExpress.XtraEditors.XtraMessageBox.Show("CRS Declaration date cann't be later than TIN issue date", "Warning")
                    ' Setting e.Cancel keeps focus in the picker; Exit Sub skips the remaining
                    ' group checks.
                    e.Cancel = True
                    sender.focus()
                    Exit Sub
                End If
            End If
            ' The same first-row date check for the SH declaration picker, built from its own
            ' text.
            If sender.name = ddpSHCRSDeclaration.Name Then
                sql = ""
                sql = sql & " select to_date('" & ddpSHCRSDeclaration.Text.Replace("'", "''") & "', 'DD/MM/YYYY') CRSD, FROM_DATE from ccm_client_identity where IDENT_TYPE_ID = '07'"
                If CommVal.GLB_TR_INQ = "Y" Then
                    CommVal.SqlSalt = CStr(Rnd())
                    sql = sql & "--" & CommVal.SqlSalt
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Plain SQL: " & sql)
                    sql = CCMService.Common.CommonCryptoEngine.EncryptSql(sql, "<sql-encryption-key>")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted SQL: " & sql)
                End If
                datCltIdent = CommFunc.GetClientIdentityDataTable(sql, CommVal.DBConnStr, CommVal.LoginUser, CommVal.ServerList(0), errorMsg, CommVal.GLB_TR_INQ)
                If CDate(datCltIdent.Rows(0)("CRSD")) > CDate(datCltIdent.Rows(0)("FROM_DATE")) Then
                    Dim result As System.Windows.Forms.DialogResult
                    result = DevExpress.XtraEditors.XtraMessageBox.Show("CRS Declaration date cann't be later than TIN issue date", "Warning")
                    e.Cancel = True
                    sender.focus()
                    Exit Sub
                End If
            End If
            ' The same first-row date check for the TH declaration picker.
            If sender.name = ddpTHCRSDeclaration.Name Then
                sql = ""
                sql = sql & " select to_date('" & ddpTHCRSDeclaration.Text.Replace("'", "''") & "', 'DD/MM/YYYY') CRSD, FROM_DATE from ccm_client_identity where IDENT_TYPE_ID = '07'"
                If CommVal.GLB_TR_INQ = "Y" Then
                    CommVal.SqlSalt = CStr(Rnd())
                    sql = sql & "--" & CommVal.SqlSalt
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Plain SQL: " & sql)
                    sql = CCMService.Common.CommonCryptoEngine.EncryptSql(sql, "<sql-encryption-key>")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted SQL: " & sql)
                End If
                datCltIdent = CommFunc.GetClientIdentityDataTable(sql, CommVal.DBConnStr, CommVal.LoginUser, CommVal.ServerList(0), errorMsg, CommVal.GLB_TR_INQ)
                If CDate(datCltIdent.Rows(0)("CRSD")) > CDate(datCltIdent.Rows(0)("FROM_DATE")) Then
                    Dim result As System.Windows.Forms.DialogResult
                    result = DevExpress.XtraEditors.XtraMessageBox.Show("CRS Declaration date cann't be later than TIN issue date", "Warning")
                    e.Cancel = True
                    sender.focus()
                    Exit Sub
                End If
            End If
            'add 20230905 check crs declaration not later than tin issue date[E]
        Catch ex As Exception
            ' The error is logged with no extra context, and nothing is shown to the user.
            WriteToLogFile_InDetail(ex, Nothing)
        End Try
    End Sub
End Class
