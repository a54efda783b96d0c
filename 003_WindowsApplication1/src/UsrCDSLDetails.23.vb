' Validates the nominee and holder email fields and fills three lookup editors (category, CAS mode
' and preferred DP) from database tables when their handles are created. The email handlers check
' text without "@" through LDcommonFunctions.LD_EmailCheck and pass it through ChangeCase. For
' client code "CLIENT" they also require an email for each nominee who has a first name. Each
' lookup loader reads and binds its table only while the editor has no DataSource, and uses the
' shared GBLServer, GBLDatabase, GBLSchema and GBLEncryptionLevel settings.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Tutorials
Imports CCMService.Authentication.ApplicationService
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Shared by seven email editors, so sender is late-bound as Object and its Text, Focus and
    ''' Properties are resolved at run time. Text containing "@" skips the LD_EmailCheck and
    ''' ChangeCase steps and goes straight to the nominee checks below.
    ''' </summary>
    Private Sub ctxtcdslnomineeEmail_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslnomineeEmail.Validating, ctxtcdsl2ndnomEmail.Validating, ctxtcdsl3rdnomEmail.Validating, ctxtcdslshemailid.Validating, ctxtcdslthemailid.Validating, ctxtcdsl2ndnomgurEmail.Validating, ctxtcdsl3rdnomgurEmail.Validating
        Try
            If (sender.Text.IndexOf("@") < 0) Then
                ' Blank text is not checked, but it still reaches the ChangeCase step.
                If (sender.Text <> "") Then
                    Dim Common As New LDcommonFunctions
                    If Common.LD_EmailCheck(sender.Text, True) = False Then
                        ' A failed check returns focus to the field and exits, so the nominee
                        ' checks below are skipped for this event.
                        sender.focus()
                        Common = Nothing
                        Exit Sub
                    End If
                End If

                ' Properties.Tag keeps the text as typed, and Text is replaced with the ChangeCase
                ' "U" result of it.
                sender.Properties.Tag = sender.Text
                sender.Text = ChangeCase("U", CStr(sender.Properties.Tag))
            End If

            ' Option Compare Text makes the "CLIENT" comparison case-insensitive. These three
            ' checks run whichever of the seven fields raised the event, and the first nominee
            ' with a first name but an empty email shows a message and stops the rest. For
            ' example, a blank 2nd-nominee email raises its message even while the 3rd-nominee
            ' email field is being left.
            If GBLClientCode = "CLIENT" And ctxtcdslnomineeEmail.Text.Trim() = "" And ctxtcdslnomineefirstname.Text <> "" Then
                XtraMessageBox.Show("Please enter the Nominee Email ID.", "Email")
                ' Focus goes back to the field being validated, not to the nominee email that is
                ' empty.
                sender.Focus()
                Exit Sub
            End If
            If GBLClientCode = "CLIENT" And ctxtcdsl2ndnomEmail.Text.Trim() = "" And ctxtcdsl2ndnomfirstname.Text <> "" Then
                Dim result As DialogResult = XtraMessageBox.Show("Please enter the 2nd Nominee Email ID.", "Email")
                sender.Focus()
                Exit Sub
            End If
            If GBLClientCode = "CLIENT" And ctxtcdsl3rdnomEmail.Text.Trim() = "" And ctxtcdsl3rdnomfirstname.Text <> "" Then
                XtraMessageBox.Show("Please enter the 3rd Nominee Email ID.", "Email")
                sender.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception, including a late-binding failure on sender, is passed to ProcessError
            ' with Nothing as the second argument.
            ProcessError(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Handles the SMS email and the customer PMS email. Unlike the handler above, blank text exits
    ''' at once, so these fields never trigger the nominee email checks.
    ''' </summary>
    Private Sub lecdslEmailforSMS_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslEmailforSMS.Validating, ctxtcdslCustPMSEmail.Validating
        Try
            If sender.Text.IndexOf("@") < 0 Then
                Dim Common As New LDcommonFunctions
                If (sender.Text.Trim = "") Then
                    Exit Sub
                End If
                If Common.LD_EmailCheck(sender.Text, True) = False Then
                    sender.focus()
                    Common = Nothing
                    Exit Sub
                Else
                    ' Only text that passed LD_EmailCheck is stored in Properties.Tag and
                    ' rewritten through ChangeCase "U".
                    sender.Properties.Tag = sender.Text
                    sender.Text = ChangeCase("U", CStr(sender.Properties.Tag))
                End If
            End If
        Catch ex As Exception
            ProcessError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The guardian group can be edited only while the first nominee is marked as a minor.
    ''' Unchecking disables the group but leaves its values as they are.
    ''' </summary>
    Private Sub chkcdslnomineeminorflag_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkcdslnomineeminorflag.CheckedChanged
        If chkcdslnomineeminorflag.Checked = True Then
            grpcdslnomineeguardian.Enabled = True
        Else
            grpcdslnomineeguardian.Enabled = False
        End If
    End Sub
    Private Sub lecdslcategory_HandleCreated(sender As Object, e As System.EventArgs) Handles lecdslcategory.HandleCreated
        Dim sqlstr As String = ""
        Dim dbtablename As String = ""
        Try
            With lecdslcategory
                ' This DataSource guard makes the query and the column setup run only once. If the
                ' handle is created again, the columns are not added a second time.
                If .Properties.DataSource Is Nothing Then
                    sqlstr += "select bocat_code,bocat_desc,"
                    sqlstr += "bocat_remarks"
                    sqlstr += " from bo_category"
                    sqlstr += " order by bocat_desc"
                    ' At encryption level 1, a SQL comment holding a new Rnd value is appended,
                    ' which changes the query text but not its result. The plain SQL is logged,
                    ' and then the text is encrypted with CommonCryptoEngine.EncryptSql before
                    ' DBQuery receives it.
                    If GBLEncryptionLevel = 1 Then
                        GBLRandomNo = CStr(Rnd())
                        sqlstr = sqlstr & " --" & GBLRandomNo
                        Logger.WriteLog(LogCategory.Debug, "SQL: " & sqlstr)
                        sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, "<sql-encryption-key>")
                    End If
                    ' dbtablename is an empty string passed to DBQuery, and the returned table's
                    ' DefaultView becomes the editor's list.
                    .Properties.DataSource = CDSlNsdlCdb.DBQuery(sqlstr, GBLServer, GBLDatabase, GBLSchema(0), dbtablename, GBLEncryptionLevel).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The popup never opens by itself. With AutoComplete, typing completes against
                    ' the display column, and Space closes an open popup.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("bocat_code", 8, "Code"))
                    Dim concol As Integer = .Properties.Columns.Add(New LookUpColumnInfo("bocat_desc", 8, "Desc"))
                    ' The description is shown, while EditValue holds bocat_code. That column
                    ' stays in the list but is hidden, so only "Desc" appears in the popup.
                    .Properties.DisplayMember = "bocat_desc"
                    .Properties.ValueMember = "bocat_code"
                    .Properties.Columns("bocat_code").Visible = False
                End If
            End With
        Catch ex As Exception
            ProcessError(ex, Nothing)
        End Try
    End Sub
    Private Sub lecdslCASMode_HandleCreated(sender As Object, e As System.EventArgs) Handles lecdslCASMode.HandleCreated
        Dim sqlstr As String = ""
        Dim dbtablename As String = ""
        Try

            With lecdslCASMode
                If .Properties.DataSource Is Nothing Then
                    ' This query has no ORDER BY, so the CAS modes appear in whatever order the
                    ' database returns them.
                    sqlstr += "select casmode_code,casmode_desc from cas_mode"
                    If GBLEncryptionLevel = 1 Then
                        GBLRandomNo = CStr(Rnd())
                        sqlstr = sqlstr & " --" & GBLRandomNo
                        Logger.WriteLog(LogCategory.Debug, "SQL: " & sqlstr)
                        sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, "<sql-encryption-key>")
                    End If
                    .Properties.DataSource = CDSlNsdlCdb.DBQuery(sqlstr, GBLServer, GBLDatabase, GBLSchema(0), dbtablename, GBLEncryptionLevel).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim concol As Integer = .Properties.Columns.Add(New LookUpColumnInfo("casmode_code", 8, "Title"))
                    .Properties.Columns.Add(New LookUpColumnInfo("casmode_desc", 8, "casmode_desc"))
                    .Properties.DisplayMember = "casmode_desc"
                    .Properties.ValueMember = "casmode_code"
                    ' Column 0 is casmode_code, the value member, so hiding it leaves only the
                    ' description visible.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            ProcessError(ex, Nothing)
        End Try
    End Sub
    Private Sub lecdslPreferredDP_HandleCreated(sender As Object, e As System.EventArgs) Handles lecdslPreferredDP.HandleCreated
        Dim sqlstr As String = ""
        Dim dbtablename As String = ""
        Try

            With lecdslPreferredDP
                If .Properties.DataSource Is Nothing Then
                    ' The DP list is sorted by description, and dp_code is the stored value.
                    sqlstr += "select dp_code,dp_desc from dp_mstr order by dp_desc"
                    If GBLEncryptionLevel = 1 Then
                        GBLRandomNo = CStr(Rnd())
                        sqlstr = sqlstr & " --" & GBLRandomNo
                        Logger.WriteLog(LogCategory.Debug, "SQL: " & sqlstr)
                        sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, "<sql-encryption-key>")
                    End If
                    .Properties.DataSource = CDSlNsdlCdb.DBQuery(sqlstr, GBLServer, GBLDatabase, GBLSchema(0), dbtablename, GBLEncryptionLevel).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim j As Integer = .Properties.Columns.Add(New LookUpColumnInfo("dp_code", 8, "dp_code"))
                    Dim i As Integer = .Properties.Columns.Add(New LookUpColumnInfo("dp_desc", 8, "dp_desc"))
                    .Properties.DisplayMember = "dp_desc"
                    .Properties.ValueMember = "dp_code"
                    ' Index 0 is the dp_code column added first, so it is hidden and only dp_desc
                    ' is shown.
                    .Properties.Columns(0).Visible = False
                End If
            End With

        Catch ex As Exception
            ProcessError(ex, Nothing)
        End Try
    End Sub


End Class
