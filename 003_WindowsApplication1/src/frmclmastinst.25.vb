' Validates and sets a dummy client, a display own code, custodian codes and a mobile or email
' field on the institutional client master form. Each lookup asks
' objclmasteroth.getInstitutionalClientMast for a query string by mode number (31, 32 or 13) and
' runs it through protectformvalidateobj.GetRecord or a data helper. For scheme users the query is
' rebuilt with Nothing in place of gDbNo and a scheme-to-client matching clause is appended; when
' gDbNo equals one particular database number, a random key is also added, and the query is logged
' and encrypted. The dummy code validator enables Btnsetdummysetting, and clicking that button
' stores the looked-up value in setdummyclientcode.
Option Compare Text
Imports System.Net.Mail
Imports CCMService.Common
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSpreadsheet
Imports WindowsApplication1.global_Renamed
Imports System.Security.Cryptography
Imports System.Text.Json
Imports DevExpress.CodeParser
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit.Layout
Imports DevExpress.XtraRichEdit.Model
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports DevExpress.Office.Utils
Imports System.ServiceModel
Imports DevExpress.XtraRichEdit.Fields.Expression
Imports CCMService.Entity
Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When empty, the dummy client and display own code validators return at once without checking
    ''' anything.
    ''' </summary>
    Dim dmflag As String
    ''' <summary>
    ''' GetRecord returns a string that is empty when the query finds no record, and callers test
    ''' that emptiness.
    ''' </summary>
    Dim protectformvalidateobj As clsValidate
    ''' <summary>
    ''' Set True only around the filldummyclientdetails call and reset to False right after the
    ''' confirmation message.
    ''' </summary>
    Dim setdummysetingflag As Boolean
    ''' <summary>
    ''' Filled with Val of the mode 32 result, so non-numeric text gives 0 and "123abc" gives 123.
    ''' </summary>
    Dim setdummyclientcode As Integer

    Dim objclmasteroth As TORVEDOR.clsMasterother

    ''' <summary>
    ''' Runs two lookups: mode 31 confirms that the dummy code exists, then mode 32 fetches the
    ''' value to keep. Any exception is only logged, so the user sees no message.
    ''' </summary>
    Private Sub Btnsetdummysetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnsetdummysetting.Click
        Try
            Dim dt As New DataTable
            Dim strsql As String = ""
            Dim rno As String = ""

            'Code for Records Block
            strsql = objclmasteroth.getInstitutionalClientMast(gProjectCode, 31, ctxtDummyClientcode.Text.Trim, "", "", "", "", "", "", "", "", "", "", gDbNo)
            ' The query built just above is thrown away for scheme users and rebuilt without the
            ' database number.
            If gUserType = UserType.SchemeUser Then
                strsql = ""
                strsql = objclmasteroth.getInstitutionalClientMast(gProjectCode, 31, ctxtDummyClientcode.Text.Trim, "", "", "", "", "", "", "", "", "", "", Nothing)

                strsql += GetSchemeDBMachingString(constQryColumnField.SchemeIDField, constQryColumnField.CLIENTCodeField)

                ' The random key follows a comma, and the query is logged once in plain form and
                ' once encrypted. Only the encrypted string is executed.
                If gDbNo = "<sharded-db-no>" Then
                    gRandomSqlKey = CStr(Rnd())
                    strsql = strsql & "," & gRandomSqlKey
                    CCMService.Common.Logger.WriteLog(LogCategory.UserActivities, "Institutional Client  - " & strsql)
                    strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
                    CCMService.Common.Logger.WriteLog(LogCategory.UserActivities, "Institutional Client  - " & strsql)
                End If
            End If

            rno = Me.protectformvalidateobj.GetRecord(strsql, CInt(gDbNo))
            ' An empty result from mode 31 means no such dummy client, so focus returns to the box
            ' and nothing is stored.
            If rno.Trim = String.Empty Then
                Dim msgresult As DialogResult = XtraMessageBox.Show("Dummy ClientCode does not exist. Please try again with a correct Dummy ClientCode.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ctxtDummyClientcode.Focus()
                Exit Sub
            End If

            ' The same scheme-user preparation is repeated, which draws a fresh random key and
            ' encrypts the query again.
            strsql = objclmasteroth.getInstitutionalClientMast(gProjectCode, 32, ctxtDummyClientcode.Text.Trim, "", "", "", "", "", "", "", "", "", "", gDbNo)
            If gUserType = UserType.SchemeUser Then
                strsql = ""
                strsql = objclmasteroth.getInstitutionalClientMast(gProjectCode, 32, ctxtDummyClientcode.Text.Trim, "", "", "", "", "", "", "", "", "", "", Nothing)

                strsql += GetSchemeDBMachingString(constQryColumnField.SchemeIDField, constQryColumnField.CLIENTCodeField)

                If gDbNo = "<sharded-db-no>" Then
                    gRandomSqlKey = CStr(Rnd())
                    strsql = strsql & "," & gRandomSqlKey
                    CCMService.Common.Logger.WriteLog(LogCategory.UserActivities, "Institutional Client  - " & strsql)
                    strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
                    CCMService.Common.Logger.WriteLog(LogCategory.UserActivities, "Institutional Client  - " & strsql)
                End If
            End If

            dt = GetDataTable(strsql, gDbNo)
            ' The same mode 32 query is run a second time here, and its string result is what gets
            ' parsed.
            rno = Me.protectformvalidateobj.GetRecord(strsql, CInt(gDbNo))
            setdummyclientcode = Val(rno)
            setdummysetingflag = True

            Me.filldummyclientdetails(ctxtDummyClientcode.Text.Trim)
            Dim result As DialogResult = XtraMessageBox.Show("Dummy Client Setting has been set.", Me.Text, MessageBoxButtons.OK)

            ' The button stays disabled until the dummy code validator passes again and re-enables
            ' it.
            Btnsetdummysetting.Enabled = False
            setdummysetingflag = False

        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Uses the same mode 31 existence check as the button, but it runs whenever the user leaves
    ''' the box.
    ''' </summary>
    Private Sub ctxtDummyClientcode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtDummyClientcode.Validating
        If dmflag = String.Empty Then
            Exit Sub
        End If
        Dim strsql As String = ""
        Dim dt As New DataTable
        Dim rno As String
        ' A blank code passes validation and leaves the button state unchanged.
        If ctxtDummyClientcode.Text.Trim = String.Empty Then
            Exit Sub
        End If
        strsql = objclmasteroth.getInstitutionalClientMast(gProjectCode, 31, ctxtDummyClientcode.Text.Trim, "", "", "", "", "", "", "", "", "", "", gDbNo)
        If gUserType = UserType.SchemeUser Then
            strsql = ""
            strsql = objclmasteroth.getInstitutionalClientMast(gProjectCode, 31, ctxtDummyClientcode.Text.Trim, "", "", "", "", "", "", "", "", "", "", Nothing)

            strsql += GetSchemeDBMachingString(constQryColumnField.SchemeIDField, constQryColumnField.CLIENTCodeField)

            If gDbNo = "<sharded-db-no>" Then
                gRandomSqlKey = CStr(Rnd())
                strsql = strsql & "," & gRandomSqlKey
                CCMService.Common.Logger.WriteLog(LogCategory.UserActivities, "Institutional Client  - " & strsql)
                strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
                CCMService.Common.Logger.WriteLog(LogCategory.UserActivities, "Institutional Client  - " & strsql)
            End If
        End If


        rno = Me.protectformvalidateobj.GetRecord(strsql, CInt(gDbNo))

        If rno.Trim = String.Empty Then
            Dim result As DialogResult = XtraMessageBox.Show("Dummy ClientCode does not exist. Please try again with a correct Dummy ClientCode.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ' Cancelling the event keeps focus in the dummy code box until a valid code is
            ' entered.
            e.Cancel = True
            Exit Sub
        End If

        ' The button is enabled only after an existing code has been found.
        Btnsetdummysetting.Enabled = True


    End Sub

    Private Sub ctxtgenmobileno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtgenmobileno.Validating
        Try
            ' Column 16 of the selected request row holds its status, and the check runs only for
            ' the listed statuses.
            If gSelectedRequestRow(16) = "Request Raised" Or gSelectedRequestRow(16) = "In Process" Or gSelectedRequestRow(16) = "Validated" Or gSelectedRequestRow(16) = "Awaiting Customer" Or gSelectedRequestRow(16) = "Customer Validated" Or gSelectedRequestRow(16) = "<approval-status>" Then
                Dim dts As Object = sender
                ' The editor text and the firm value are read into locals, passed to
                ' checkemailidinld, and then assigned back to the editors.
                Dim strEmailid As String = dts.Text
                Dim strProjectFr As String = "IPAR"
                Dim lnguid As String = leldfirmname.EditValue
                checkemailidinld(strEmailid, strProjectFr, lnguid)

                leldfirmname.EditValue = lnguid
                dts.Text = strEmailid
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub Ctxtdisplayowncode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Ctxtdisplayowncode.Validating
        If dmflag = String.Empty Then
            Exit Sub
        End If
        Dim strSql As String = ""
        Dim strschdesc As String = ""
        Dim dtmain As New DataTable
        If Ctxtdisplayowncode.Text.Trim = String.Empty Then
            Exit Sub
        End If
        ' Mode 13 receives the own code in two argument positions.
        strSql = objclmasteroth.getInstitutionalClientMast(gProjectCode, 13, Ctxtdisplayowncode.Text.Trim, "", "", "", Ctxtdisplayowncode.Text.Trim, "", "", "", "", "", "", gDbNo)
        dtmain = clsGeneral.getINSTITUDTAIC(strSql, gClientShortNameField, gClientLongNameField, gSchemeIdFields(0), strschdesc, gDbNo)
        ' A Nothing result shows no message, and an empty table warns without cancelling, so focus
        ' still leaves the box.
        If dtmain IsNot Nothing Then
            If dtmain.Rows.Count = 0 Then
                XtraMessageBox.Show("Display own code is not valid.", "Validation - " & Me.Text)
            End If
        End If
    End Sub

    Private Sub ctxtcustodian_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtnsecustodian.Validating, ctxtbsecustodian.Validating
        ' Length counts untrimmed text, so an 11-character code, or one padded with spaces to 13,
        ' triggers the message. e.Cancel is never set, and the handler relies on Focus instead.
        If sender.Text.Length <> 12 Then
            Dim result As DialogResult = XtraMessageBox.Show("Custodian code must be 12 characters long.", "Validation - " & Me.Text)
            sender.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Seven parameterless delegate types that all share the same signature.
    ''' </summary>
    Private Delegate Sub ActionDelegate1()
    Private Delegate Sub ActionDelegate2()
    Private Delegate Sub ActionDelegate3()
    Private Delegate Sub ActionDelegate4()
    Private Delegate Sub ActionDelegate5()
    Private Delegate Sub ActionDelegate6()
    Private Delegate Sub ActionDelegate7()
End Class
