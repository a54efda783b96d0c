' Handles events for the CDSL details control: it fills lookup editors, validates the received
' date, copies addresses and mirrors family contact fields. The lookup editors and the date check
' share one query path. A SQL text is read from StringTable; when GlobalModule.EncryptionFlag is
' 1, a fresh RandomToken is appended, the query is logged and then encrypted;
' DataAccess.GetDataTable then runs it against GlobalModule's server, database and first
' connection string. Other handlers read GlobalModule.CurrentMode, ScreenRights and controls on
' MainForm. With Option Compare Text, every string equality here ignores case.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports System.Security.Cryptography
Imports System.Text
Imports CCMService.Authentication
Imports CCMService.Common
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms.Design
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports System.ComponentModel

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The lookup is filled only while it has no DataSource, so a second HandleCreated on this
    ''' editor neither runs the query again nor adds its two columns a second time.
    ''' </summary>
    Private Sub lecdslCASFlag_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslCASFlag.HandleCreated
        Dim SQLstring As String = ""
        Dim lsErrorMessage As String = ""
        Try
            With lecdslCASFlag
                If .Properties.DataSource Is Nothing Then
                    SQLstring = StringTable.GetString(2915246)
                    ' The token is added before encryption so that it travels inside the encrypted
                    ' text, and the plain query is logged first. The same EncryptionFlag is passed
                    ' to GetDataTable, so the flag must match the form the query is in.
                    If GlobalModule.EncryptionFlag = 1 Then
                        GlobalModule.RandomToken = CStr(Rnd())
                        SQLstring &= StringTable.GetString(38018) & GlobalModule.RandomToken
                        Logger.WriteLog(LogCategory.Diagnostic, StringTable.GetString(38023) & SQLstring)
                        SQLstring = CommonCryptoEngine.EncryptSql(SQLstring, StringTable.GetString(38056))
                    End If
                    ' The returned table's DefaultView is bound. If no table comes back, reading
                    ' DefaultView throws, and HandleException below receives the exception instead
                    ' of the editor getting a source.
                    .Properties.DataSource = DataAccess.GetDataTable(SQLstring,
                                      GlobalModule.ServerName,
                                      GlobalModule.DatabaseName,
                                      GlobalModule.ConnectionStrings(0),
                                      lsErrorMessage,
                                      GlobalModule.EncryptionFlag).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The dropdown never opens. AutoComplete lets typing pick a row, and Space is
                    ' set as the close-up key.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim idColumnIndex As Int32 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(StringTable.GetString(2313512), 8, StringTable.GetString(2313512)))
                    Dim descColumnIndex As Int32 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(StringTable.GetString(2313529), 8, StringTable.GetString(2313529)))
                    .Properties.DisplayMember = StringTable.GetString(2313529)
                    .Properties.ValueMember = StringTable.GetString(2313512)
                    ' Columns(0) is the id column added above, provided the editor had no columns
                    ' before. Hiding it leaves only the description visible, while ValueMember
                    ' keeps the id as EditValue.
                    .Properties.Columns(0).Visible = False
                End If
            End With

        Catch ex As Exception
            GlobalModule.HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub chkcdslMentalDisability_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcdslMentalDisability.CheckStateChanged
        Try
            ' Only Checked enables the guardian group. Unchecked and Indeterminate both disable
            ' it.
            If chkcdslMentalDisability.CheckState = CheckState.Checked Then
                grpcdslguardiandetails.Enabled = True
            Else
                grpcdslguardiandetails.Enabled = False
            End If
        Catch ex As Exception
            GlobalModule.HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both the email and mobile family editors. Because sender is an Object,
    ''' Properties and the calls after it are resolved late, at run time, against whichever editor
    ''' raised the event.
    ''' </summary>
    Private Sub lecdslEmailFamily_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslEmailFamily.HandleCreated, lecdslmobilefamily.HandleCreated

        Dim SQLstring As String = ""
        Dim lsErrorMessage As String = ""
        Try

            With sender
                If .Properties.DataSource Is Nothing Then
                    ' The query is built by concatenating five StringTable fragments in this
                    ' order, before the optional token step.
                    SQLstring &= StringTable.GetString(2915440)
                    SQLstring &= StringTable.GetString(2915537)
                    SQLstring &= StringTable.GetString(2915640)
                    SQLstring &= StringTable.GetString(2915767)
                    SQLstring &= StringTable.GetString(2915890)

                    If GlobalModule.EncryptionFlag = 1 Then
                        GlobalModule.RandomToken = CStr(Rnd())
                        SQLstring &= StringTable.GetString(38018) & GlobalModule.RandomToken
                        Logger.WriteLog(LogCategory.Diagnostic, StringTable.GetString(38023) & SQLstring)
                        SQLstring = CommonCryptoEngine.EncryptSql(SQLstring, StringTable.GetString(38056))
                    End If
                    .Properties.DataSource = DataAccess.GetDataTable(SQLstring,
                                                                     GlobalModule.ServerName,
                                                                     GlobalModule.DatabaseName,
                                                                     GlobalModule.ConnectionStrings(0),
                                                                     lsErrorMessage,
                                                                     GlobalModule.EncryptionFlag).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    ' A single column is both DisplayMember and ValueMember, so EditValue equals
                    ' the text shown. The caption comes from a different StringTable entry than
                    ' the field name.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(StringTable.GetString(1705639), 30, StringTable.GetString(1444493)))
                    .Properties.DisplayMember = StringTable.GetString(1705639)
                    .Properties.ValueMember = StringTable.GetString(1705639)
                End If
            End With

        Catch ex As Exception
            GlobalModule.HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub ddpcdslReceivedDate_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ddpcdslReceivedDate.Validating
        Try
            Dim sSql As String = ""
            Dim lsErrorMessage As String = ""
            Dim ldsResult As DataTable

            ' The checks are skipped when no account is loaded on MainForm or when a nested
            ' property of the sender is empty. That property is read through two late-bound
            ' CallByName Get calls. In both cases e.Cancel stays False and focus may leave.
            If GlobalModule.MainForm.AccountNo = "" Or CallByName(CallByName(sender, StringTable.GetString(67369), CallType.Get), StringTable.GetString(1366179), CallType.Get) = "" Then
                Exit Sub
            End If

            sSql = ""
            ' Single quotes in the typed date are doubled, so the text can sit inside a quoted SQL
            ' literal.
            sSql = StringTable.GetString(1366188) & ddpcdslReceivedDate.Text.Replace("'", "''") & StringTable.GetString(1366311)

            If GlobalModule.EncryptionFlag = 1 Then
                GlobalModule.RandomToken = CStr(Rnd())
                sSql &= StringTable.GetString(38018) & GlobalModule.RandomToken
                Logger.WriteLog(LogCategory.Diagnostic, StringTable.GetString(38023) & sSql)
                sSql = CommonCryptoEngine.EncryptSql(sSql, StringTable.GetString(38056))
            End If
            ldsResult = DataAccess.GetDataTable(sSql,
                                            GlobalModule.ServerName,
                                            GlobalModule.DatabaseName,
                                            GlobalModule.ConnectionStrings(0),
                                            lsErrorMessage,
                                            GlobalModule.EncryptionFlag)
            ldsResult.Dispose()
            ' Two date columns of the first result row are compared; if the first is later, a
            ' message is shown and e.Cancel keeps focus on the editor. Exit Sub skips the
            ' opening-date check. An empty result makes Rows(0) throw, so the exception goes to
            ' HandleException and validation is not cancelled.
            If CDate(ldsResult.Rows(0)(StringTable.GetString(1366390))) > CDate(ldsResult.Rows(0)(StringTable.GetString(1099578))) Then
                Dim De As DialogResult = XtraMessageBox.Show(StringTable.GetString(2915969), StringTable.GetString(1248294))
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            ' The second rule rejects a received date earlier than the account opening date; for
            ' example, a received date one day before the opening date cancels validation. Text
            ' that CDate cannot parse throws and is routed to HandleException without cancelling.
            If CDate(ddpcdslReceivedDate.Text) < CDate(ddpcdslaccountopeningdate.Text) Then
                Dim De As DialogResult = XtraMessageBox.Show(StringTable.GetString(2916062), StringTable.GetString(1248294))
                e.Cancel = True
                sender.Focus()

                Exit Sub
            End If
        Catch ex As Exception
            GlobalModule.HandleException(ex, Nothing)
        End Try
    End Sub

    Friend Sub chksameascorreaddrflagcdsl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chksameascorreaddrflagcdsl.CheckedChanged
        Try
            ' Only modes 2, 3, 6 and 7 copy anything; in other modes the correspondence fields
            ' keep their values. Unchecked copies the permanent address from MainForm's general
            ' info control, and checked copies its correspondence address.
            If GlobalModule.CurrentMode = 2 Or GlobalModule.CurrentMode = 3 Or GlobalModule.CurrentMode = 6 Or GlobalModule.CurrentMode = 7 Then
                If chksameascorreaddrflagcdsl.Checked = False Then
                    ctxtcdslcorraddress1.Text = GlobalModule.MainForm.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtcdslcorraddress2.Text = GlobalModule.MainForm.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtcdslcorraddress3.Text = GlobalModule.MainForm.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtcdslcorrcity.Text = GlobalModule.MainForm.loUsrGenInfo.ctxtGenpermcity.Text
                    ' For country, both EditValue and Text are set from the same trimmed text, so
                    ' the value and the shown text agree. State is taken from the general info
                    ' state lookup's Text, not its EditValue.
                    lecdslcorrcountry.EditValue = GlobalModule.MainForm.loUsrGenInfo.ctxtGenpermcountry.Text.Trim()
                    lecdslcorrcountry.Text = GlobalModule.MainForm.loUsrGenInfo.ctxtGenpermcountry.Text.Trim()
                    ctxtcdslcorrstate.Text = GlobalModule.MainForm.loUsrGenInfo.leGenpermstate.Text.Trim()
                    ctxtcdslcorrpincode.Text = GlobalModule.MainForm.loUsrGenInfo.ctxtGenpermpin.Text
                Else
                    ctxtcdslcorraddress1.Text = GlobalModule.MainForm.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtcdslcorraddress2.Text = GlobalModule.MainForm.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtcdslcorraddress3.Text = GlobalModule.MainForm.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtcdslcorrcity.Text = GlobalModule.MainForm.loUsrGenInfo.ctxtGencorrecity.Text
                    lecdslcorrcountry.EditValue = GlobalModule.MainForm.loUsrGenInfo.ctxtGencorrecountry.Text.Trim()
                    lecdslcorrcountry.Text = GlobalModule.MainForm.loUsrGenInfo.ctxtGencorrecountry.Text.Trim()
                    ctxtcdslcorrstate.Text = GlobalModule.MainForm.loUsrGenInfo.leGencorrestate.Text.Trim()
                    ctxtcdslcorrpincode.Text = GlobalModule.MainForm.loUsrGenInfo.ctxtGencorrepin.Text

                End If
            End If
        Catch ex As Exception
            GlobalModule.HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub lecdslmobilefamily_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdslmobilefamily.Validating
        ' The mobile value is mirrored to the LD details control only when ScreenRights(16)
        ' matches one of two StringTable values and the account type matches a third. These
        ' comparisons ignore case, and e.Cancel is never set, so focus always moves on. There is
        ' no Try block, so if leAcType.EditValue is Nothing, the ToString call throws out of this
        ' handler.
        If GlobalModule.ScreenRights(16) = StringTable.GetString(1379820) Or GlobalModule.ScreenRights(16) = StringTable.GetString(985802) Then
            If GlobalModule.MainForm.leAcType.EditValue.ToString.Trim = StringTable.GetString(1233544) Then
                GlobalModule.MainForm.loUsrLDDetails.leldmobilefamily.Text = lecdslmobilefamily.Text
            End If
        End If
    End Sub
    Private Sub lecdslEmailFamily_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdslEmailFamily.Validating
        ' Same rights and account-type gate as the mobile handler, here mirroring the email text
        ' to the LD details email editor.
        If GlobalModule.ScreenRights(16) = StringTable.GetString(1379820) Or GlobalModule.ScreenRights(16) = StringTable.GetString(985802) Then
            If GlobalModule.MainForm.leAcType.EditValue.ToString.Trim = StringTable.GetString(1233544) Then
                GlobalModule.MainForm.loUsrLDDetails.leldEmailFamily.Text = lecdslEmailFamily.Text
            End If
        End If
    End Sub

End Class
