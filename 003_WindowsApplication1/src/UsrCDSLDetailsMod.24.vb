' Supplies three event handlers for the CDSL details user control. The email and mobile lookups
' fill themselves from a database view the first time their handles are created. The signature
' received date is checked against a date from the database and against the account opening date.
' The correspondence address can be copied from the general-info control on loMainForm. Queries
' run through ImportDataTable with the shared connection settings, and when EncrFlag is "Y" each
' query gets a random suffix and is encrypted first. Exceptions go to HandleException. Option
' Compare Text makes string tests such as EncrFlag = "Y" case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports Oracle.ManagedDataAccess.Client
Imports System.Net.Mail
Imports DevExpress.XtraEditors.Controls
Imports System.Data
Imports System.ComponentModel
Imports WindowsApplication1.GlobalClass
Imports CCMService.Common
Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves both lookups, and sender decides which column is bound. The work runs
    ''' only while DataSource is Nothing, so a recreated handle neither queries again nor adds a
    ''' second column.
    ''' </summary>
    Private Sub lecdslEmailFamily_HandleCreated(sender As Object, e As EventArgs) Handles lecdslEmailFamily.HandleCreated, lecdslmobilefamily.HandleCreated
        Dim winSQLstring As String = ""
        Dim loERR As String = ""
        Try
            ' Holding sender as Object relies on late binding to reach the DevExpress Properties
            ' members.
            Dim loSender As Object = sender
            If loSender.Properties.DataSource Is Nothing Then
                winSQLstring = winSQLstring + "Select NVL(cdslemail1,'') as EmailID,NVL(cdslmobileno1,'') as Mobile,NVL(cdslpanno,'') as Link_PanNo from cdsl_view_usercommdet  "
                If EncrFlag = "Y" Then
                    ' The random value is stored in the shared randmnum field and appended before
                    ' encryption, so repeated identical queries produce different ciphertext.
                    randmnum = CStr(Rnd())
                    winSQLstring = winSQLstring + " Random No: " + randmnum
                    Logger.WriteLog(LogCategory.WriteLog, "lecdslEmailFamily_HandleCreated/289 " + winSQLstring)
                    winSQLstring = CommonCryptoEngine.EncryptSql(winSQLstring, "ENCRYPTION_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.WriteLog, "lecdslEmailFamily_HandleCreated/291 " + winSQLstring)
                End If
                ' loERR receives any error text from ImportDataTable, but it is not examined here.
                loSender.Properties.DataSource = ImportDataTable(winSQLstring, DBConnString, DBProvider, DBServers(0), loERR, EncrFlag).DefaultView
                loSender.Properties.ShowHeader = False
                ' With AutoComplete search and the dropdown never shown, typed text completes
                ' against list values without a popup.
                loSender.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                loSender.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                loSender.Properties.ShortcutToggleChecking = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' The mobile lookup gets column "Mobile" with caption "Mobile", and the email
                ' lookup gets "EmailID" with caption "Email ID". Display and value members use
                ' that same field.
                loSender.Properties.Columns.Add(New LookUpColumnInfo(If(sender Is lecdslmobilefamily, "Mobile", "EmailID"), 30, If(sender Is lecdslmobilefamily, "Mobile", "Email ID")))
                loSender.Properties.DisplayMember = If(sender Is lecdslmobilefamily, "Mobile", "EmailID")
                loSender.Properties.ValueMember = If(sender Is lecdslmobilefamily, "Mobile", "EmailID")
            End If
            loSender = Nothing
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Validation is skipped when no account serial is loaded or the mask text is empty. Otherwise
    ''' it cancels on either of two date conflicts.
    ''' </summary>
    Private Sub ddpcdslReceivedDate_Validating(sender As Object, e As CancelEventArgs) Handles ddpcdslReceivedDate.Validating

        Try
            Dim winSQLstring As String = ""
            Dim cdslEcurrDate As DataTable
            Dim loERR As String = ""

            If loMainForm.lsAccountSerialNo = "" Or sender.MaskBox.Text = "" Then Exit Sub

            winSQLstring = ""

            ' Single quotes in the typed date are doubled, and Oracle parses the text as
            ' DD/MM/YYYY. The MAX aggregate always yields one row, so Rows(0) exists even when
            ' nothing matches.
            winSQLstring = winSQLstring + "SELECT NVL(max(cdslechfwddate) ,'')  cdslechfwddate, to_date('" + ddpcdslReceivedDate.Text.Replace("'", "''") + "','DD/MM/YYYY') cdslreceiveddate from cdsl_view_crmwkfid where  SWFId not in(select36)"

            If EncrFlag = "Y" Then
                randmnum = CStr(Rnd())
                winSQLstring = winSQLstring + " Random No: " + randmnum
                Logger.WriteLog(LogCategory.WriteLog, "lecdslEmailFamily_HandleCreated/289 " + winSQLstring)
                winSQLstring = CommonCryptoEngine.EncryptSql(winSQLstring, "ENCRYPTION_KEY_PLACEHOLDER")
                Logger.WriteLog(LogCategory.WriteLog, "lecdslEmailFamily_HandleCreated/291 " + winSQLstring)
            End If
            cdslEcurrDate = ImportDataTable(winSQLstring, DBConnString, DBProvider, DBServers(0), loERR, EncrFlag)
            ' A null forward date passes this check. Example: forward date 10/05/2023 and received
            ' date 08/05/2023 make Compare return 1, so the entry is rejected.
            If Not IsDBNull(cdslEcurrDate.Rows(0)("cdslechfwddate")) AndAlso Date.Compare(CDate(cdslEcurrDate.Rows(0)("cdslechfwddate")), CDate(cdslEcurrDate.Rows(0)("cdslreceiveddate"))) > 0 Then
                Dim cdslEchfwdrr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("CDSL CHF ID cannot be forwarded without receiving the Signed Client Signature page!!", "CDSL-eCAF")
                ' Setting Cancel keeps focus in the date editor until a valid date is entered.
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If
            ' CDate parses both texts with the current culture. Example: received 01/03/2023 and
            ' opening 05/03/2023 give -1, so the entry is blocked.
            If Date.Compare(CDate(ddpcdslReceivedDate.Text), CDate(ddpcdslaccountopeningdate.Text)) < 0 Then
                Dim cdslIFwdErr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("CDSL Signature Received Date cannot be less than Freeze Date", "CDSL-eCAF")
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' This runs only for account types 2, 3, 6 and 7, and other types leave the fields untouched.
    ''' </summary>
    Friend Sub chksameascorreaddrflg_CheckedChanged(sender As Object, e As EventArgs) Handles chksameascorreaddrflagcdsl.CheckedChanged
        Try

            If loMainForm.lnAccounttype = 2 Or loMainForm.lnAccounttype = 3 Or loMainForm.lnAccounttype = 6 Or loMainForm.lnAccounttype = 7 Then

                ' Checked is compared with 0, so an unchecked box copies the permanent address and
                ' a checked box copies the correspondence address.
                If chksameascorreaddrflagcdsl.Checked = 0 Then
                    ctxtcdslcorraddress1.Text = loMainForm.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtcdslcorraddress2.Text = loMainForm.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtcdslcorraddress3.Text = loMainForm.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtcdslcorrcity.Text = loMainForm.loUsrGenInfo.ctxtGenpermcity.Text
                    ' The trimmed country is written to both EditValue and Text of the lookup.
                    lecdslcorrcountry.EditValue = loMainForm.loUsrGenInfo.ctxtGenpermcountry.Text.Trim
                    lecdslcorrcountry.Text = loMainForm.loUsrGenInfo.ctxtGenpermcountry.Text.Trim
                    ctxtcdslcorrstate.Text = loMainForm.loUsrGenInfo.leGenpermstate.Text.Trim
                    ctxtcdslcorrpincode.Text = loMainForm.loUsrGenInfo.ctxtGenpermpin.Text
                Else
                    ctxtcdslcorraddress1.Text = loMainForm.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtcdslcorraddress2.Text = loMainForm.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtcdslcorraddress3.Text = loMainForm.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtcdslcorrcity.Text = loMainForm.loUsrGenInfo.ctxtGencorrecity.Text
                    lecdslcorrcountry.EditValue = loMainForm.loUsrGenInfo.ctxtGencorrecountry.Text.Trim
                    lecdslcorrcountry.Text = loMainForm.loUsrGenInfo.ctxtGencorrecountry.Text.Trim
                    ' The state comes from the general-info state lookup's display text, trimmed.
                    ctxtcdslcorrstate.Text = loMainForm.loUsrGenInfo.leGencorrestate.Text.Trim
                    ctxtcdslcorrpincode.Text = loMainForm.loUsrGenInfo.ctxtGencorrepin.Text
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub

End Class
