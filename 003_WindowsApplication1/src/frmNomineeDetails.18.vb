' Checks and masks the nominee and guardian mobile-number boxes on this form as each one loses
' focus, with Option Compare Text making every string comparison here ignore case. Each handler
' looks up the scheme code for the account in skey and applies a length check unless that scheme
' is exempt. A valid number is saved raw in the box's AccessibleDescription while the box itself
' shows a masked copy. When a ctxtld box is edited and CALLEDSCRNNAME is 5, its values are copied
' into the matching ctxtnsdl boxes.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports CCMService.Common
Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Account number that is concatenated straight into the scheme lookup query in both handlers.
    ''' </summary>
    Dim skey As Int32
    ''' <summary>
    ''' Chooses what happens after validation; only the value 5 triggers copying into the ctxtnsdl
    ''' boxes.
    ''' </summary>
    Dim CALLEDSCRNNAME As Int32
    ''' <summary>
    ''' An empty value switches off all checks in both handlers.
    ''' </summary>
    Dim vApplyLock As String

    ''' <summary>
    ''' Declared WithEvents so it can be listed in the Handles clause below.
    ''' </summary>
    Friend WithEvents ctxtldshnommobile As TextEdit

#Region ""

    ''' <summary>
    ''' Shared by nine nominee boxes; sender is typed Object, so every call on it is resolved at run
    ''' time.
    ''' </summary>
    Private Sub ctxtldnomineemobile_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldnomineemobile.Validating, ctxtnsdl1stnomnmobileno.Validating, ctxtnsdl2ndnomnmobileno.Validating, ctxtnsdl2ndguarmobileno.Validating, ctxtnsdl1stguarmobileno.Validating, ctxtnsdl3rdnomnmobileno.Validating, ctxtnsdl3rdguarmobileno.Validating, ctxtldshnommobile.Validating, ctxtldthnommobile.Validating
        If vApplyLock = "" Then Exit Sub
        ' An emptied box also clears its saved raw number, so no stale value is left behind.
        If sender.text = "" Then
            sender.Properties.AccessibleDescription = ""
            Exit Sub
        End If

        Dim sSQL As String

        sSQL = vbNullString
        sSQL = sSQL & "select scheme_code from lms_details where scheme_acno = " & skey

        ' For Oracle, a random number is appended after "--" as an SQL comment, so the query text
        ' changes on every call, and the query is encrypted before it runs.
        If CommonReportFunctions.DBTYPE = "ORACLE" Then
            CommonReportFunctions.SqlNonce = Rnd()
            sSQL = sSQL & "--" & CommonReportFunctions.SqlNonce
            Logger.WriteLog(LogCategory.Debug, "SQL: " & sSQL)
            sSQL = CommonCryptoEngine.EncryptSql(sSQL, "YOUR_SQL_PASSPHRASE")
            Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & sSQL)
        End If
        dt = CommonReportFunctions.ExeSQLFromDataTable(sSQL, CommonReportFunctions.DBTYPE)

        'Mandatry Entry Checks
        Dim vscheme As String = vbNullString
        ' Assumes the lookup returns a row; an unknown account would throw here.
        vscheme = dt.Rows(0).Item("scheme_code").ToString.Trim()

        ' For scheme LDSCHN_Z, checking and masking are skipped, but the copy step further down
        ' still runs.
        If vscheme.ToUpper.Trim() <> "LDSCHN_Z" Then
            ' Accepts 10 to 12 characters after trimming, so 9 is rejected and 11 passes; users
            ' whose UserDetails(16) is "MS" skip the length check.
            If ((sender.Text.Trim.Length < 10) Or (sender.Text.Trim.Length > 12)) And (CommonReportFunctions.UserDetails(16) <> "MS") Then
                Dim res = XtraMessageBox.Show("Kindly Enter Valid Mobile No..OR ", "Nominee Details Retrieve", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            Else
                ' Text containing "*" is taken as already masked, so validating it again keeps the
                ' saved raw number.
                If sender.Text.IndexOf("*") < 0 Then
                    Dim f_public As New LDcommonFunctions
                    If sender.text <> "" Then
                        ' If this check fails, focus stays in the box, and this handler shows no
                        ' message of its own.
                        If f_public.LD_MobileCheck(sender.Text) = False Then
                            e.Cancel = True
                            sender.focus()
                            f_public = Nothing
                            Exit Sub
                        End If
                    End If

                    sender.Properties.AccessibleDescription = sender.Text
                    sender.Text = CommonReportFunctions.MaskData("MOBILE", sender.Properties.AccessibleDescription)
                End If
            End If
        End If

        ' Only the ctxtld nominee boxes trigger copying.
        If sender.Name = "ctxtldnomineemobile" Or sender.Name = "ctxtldshnommobile" Or sender.Name = "ctxtldthnommobile" Then
            Select Case CALLEDSCRNNAME
                ' Copies all six pairs, guardians included, whichever nominee box changed.
                Case 5
                    '1.ctxtnsdl1stnomnmobileno
                    ctxtnsdl1stnomnmobileno.Text = ctxtldnomineemobile.Text
                    ctxtnsdl1stnomnmobileno.Properties.AccessibleDescription = ctxtldnomineemobile.Properties.AccessibleDescription
                    '2.ctxtnsdl2ndnomnmobileno
                    ctxtnsdl2ndnomnmobileno.Text = ctxtldshnommobile.Text.Trim()
                    ctxtnsdl2ndnomnmobileno.Properties.AccessibleDescription = ctxtldshnommobile.Properties.AccessibleDescription
                    '3.ctxtnsdl3rdnomnmobileno
                    ctxtnsdl3rdnomnmobileno.Text = ctxtldthnommobile.Text
                    ctxtnsdl3rdnomnmobileno.Properties.AccessibleDescription = ctxtldthnommobile.Properties.AccessibleDescription

                    'GUARDIANS
                    ctxtnsdl2ndguarmobileno.Text = ctxtldshguarmobile.Text
                    ctxtnsdl2ndguarmobileno.Properties.AccessibleDescription = ctxtldshguarmobile.Properties.AccessibleDescription
                    ctxtnsdl1stguarmobileno.Text = ctxtldguardianmobile.Text
                    ctxtnsdl1stguarmobileno.Properties.AccessibleDescription = ctxtldguardianmobile.Properties.AccessibleDescription
                    ctxtnsdl3rdguarmobileno.Text = ctxtldthguarmobile.Text
                    ctxtnsdl3rdguarmobileno.Properties.AccessibleDescription = ctxtldthguarmobile.Properties.AccessibleDescription


            End Select
        End If

    End Sub
#End Region

 ''' <summary>
 ''' Same flow as the nominee handler, but it needs exactly 10 characters, exempts both LDSCHN_Z and
 ''' LDSCHT_Z, has no UserDetails exemption and calls no LD_MobileCheck.
 ''' </summary>
 Private Sub ctxtldshguarmobile_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldguardianmobile.Validating, ctxtldshguarmobile.Validating, ctxtldthguarmobile.Validating
        If vApplyLock = "" Then Exit Sub
        ' Trims before testing for blank, so whitespace alone counts as empty here.
        If sender.text.Trim = "" Then
            sender.Properties.AccessibleDescription = ""
            Exit Sub
        End If
        Dim sSQL As String

        sSQL = vbNullString
        sSQL = sSQL & "select scheme_code from lms_details where scheme_acno = " & skey

        If CommonReportFunctions.DBTYPE = "ORACLE" Then
            CommonReportFunctions.SqlNonce = Rnd()
            sSQL = sSQL & "--" & CommonReportFunctions.SqlNonce
            Logger.WriteLog(LogCategory.Debug, "SQL: " & sSQL)
            sSQL = CommonCryptoEngine.EncryptSql(sSQL, "YOUR_SQL_PASSPHRASE")
            Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & sSQL)
        End If
        dt = CommonReportFunctions.ExeSQLFromDataTable(sSQL, CommonReportFunctions.DBTYPE)

        'Mandatry Entry Checks
        Dim vscheme As String = vbNullString
        vscheme = dt.Rows(0).Item("scheme_code").ToString.Trim()

        If vscheme.ToUpper.Trim() <> "LDSCHN_Z" And vscheme.ToUpper.Trim <> "LDSCHT_Z" Then
            ' A length of 10 passes, while 9 or 11 fails.
            If (sender.Text.Trim.Length < 10) Or (sender.Text.Trim.Length > 10) Then
                Dim res = XtraMessageBox.Show("Kindly Enter Valid Mobile No..OR ", "Nominee Details Retrieve", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            Else
                If sender.Text.IndexOf("*") < 0 Then
                    sender.Properties.AccessibleDescription = sender.Text
                    sender.Text = CommonReportFunctions.MaskData("MOBILE", sender.Properties.AccessibleDescription)
                End If

            End If
        End If

        If sender.Name = "ctxtldguardianmobile" Or sender.Name = "ctxtldshguarmobile" Or sender.Name = "ctxtldthguarmobile" Then
            Select Case CALLEDSCRNNAME
                ' Copies only the three guardian pairs.
                Case 5
                    'GUARDIANS
                    ctxtnsdl2ndguarmobileno.Text = ctxtldshguarmobile.Text
                    ctxtnsdl2ndguarmobileno.Properties.AccessibleDescription = ctxtldshguarmobile.Properties.AccessibleDescription
                    ctxtnsdl1stguarmobileno.Text = ctxtldguardianmobile.Text
                    ctxtnsdl1stguarmobileno.Properties.AccessibleDescription = ctxtldguardianmobile.Properties.AccessibleDescription
                    ctxtnsdl3rdguarmobileno.Text = ctxtldthguarmobile.Text
                    ctxtnsdl3rdguarmobileno.Properties.AccessibleDescription = ctxtldthguarmobile.Properties.AccessibleDescription
            End Select
        End If


    End Sub

End Class
