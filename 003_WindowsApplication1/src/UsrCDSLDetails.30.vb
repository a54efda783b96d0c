' Event handlers for a CDSL details entry control: they check GST number length, fill the
' service-branch lookup from tblbranchmaster, lock or unlock the POA fields from a delete-POA
' checkbox, enable BOID entry from the instant-KYC checkbox, reject a BOID already in
' tblfamilycdsl, and enable nominee groups from the share percentage. The two handlers that query
' the database build SQL text the same way. At system level 1 they append a random token stored in
' ApplicationSettings.QueryToken, log the query, and encrypt it before passing it to the data
' layer. The BOID check reads lecdsldpid, so a DP ID should be chosen first. Option Compare Text
' makes the string comparisons below case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.ComponentModel

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' This runs after validation has passed, so it cannot cancel. Instead it returns focus to the
    ''' box by hand. Blankness is judged on the trimmed text but the length on the raw text, so 14
    ''' characters plus a trailing space pass the check.
    ''' </summary>
    Private Sub ctxtcdslgstnumber_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtcdslgstnumber.Validated
        If sender.Text.Trim() <> "" Then
            If sender.Text.Length < 15 Then
                Dim dialgstnumber As DialogResult
                dialgstnumber = XtraMessageBox.Show("Enter Correct GST Number.", "alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
                sender.Focus()
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' The lookup is filled when its window handle is created. The DataSource Is Nothing check
    ''' means a recreated handle does not add a second column or reload the rows.
    ''' </summary>
    Private Sub lecdslservicebranch_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslservicebranch.HandleCreated
        Dim strqrycdslholder As String = ""
        Dim EncryptQuery As String = ""

        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    strqrycdslholder += "select * from tblbranchmaster order by sbu_brch_gid "
                    ' At level 1, appending the token as an SQL line comment leaves the query's
                    ' result unchanged. Other levels send plain SQL.
                    If ApplicationSettings.SystemLevelId = 1 Then
                        ApplicationSettings.QueryToken = CStr(Rnd())
                        strqrycdslholder = strqrycdslholder + " --" + ApplicationSettings.QueryToken
                        Logger.WriteLog(LogCategory.DBCommand, "QUERY: " + strqrycdslholder)
                        strqrycdslholder = CommonCryptoEngine.EncryptSql(strqrycdslholder, "<ENCRYPTION_KEY>")
                    End If
                    .Properties.Columns.Add(New LookUpColumnInfo("sbu_brch_bname", 40, "Branch Name"))
                    .Properties.DataSource = DataAccess.BindData(strqrycdslholder, ApplicationSettings.DbServer, ApplicationSettings.DbUser, ApplicationSettings.BranchIds(0), EncryptQuery, ApplicationSettings.SystemLevelId).DefaultView
                    ' Value and display members are both the branch name, so the editor's value is
                    ' the name and not sbu_brch_gid.
                    .Properties.ValueMember = "sbu_brch_bname"
                    .Properties.DisplayMember = "sbu_brch_bname"
                    ' The user cannot change the lookup; it only shows the loaded branches.
                    .Properties.Enabled = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ApplicationSettings.HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only while a BOID is entered. Otherwise it shows a message and changes nothing, though
    ''' the checkbox keeps its new state.
    ''' </summary>
    Private Sub chkcdsldeletepoa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcdsldeletepoa.CheckedChanged
        Try
            If ctxtcdslboid.Text <> "" Then
                ' Checking clears the POA setup fields, disables them and makes both grids
                ' read-only. It then calls the holder grid's focused-row handler directly, passing
                ' this checkbox's sender and e. Unchecking re-enables everything but does not
                ' restore the cleared values.
                If chkcdsldeletepoa.CheckState = CheckState.Checked Then
                    ctxtcdslsetuppoaid.Text = ""
                    ddpcdslpoaeffectivefrom.Text = ""
                    ddpcdslpoasetupdate.Text = ""
                    ddpcdslpoaeffectiveupto.Text = ""
                    ctxtcdslpoagpabpaflag.Text = ""
                    ctxtcdslpoaoremarks.Text = ""
                    ctxtcdslpoaoperatoracflag.Text = ""
                    ctxtcdslpoaoperatoracflag.Text = ""
                    ctxtcdslpoaid.Enabled = False
                    ctxtcdslpoagpabpaflag.Enabled = False
                    ctxtcdslpoaoperatoracflag.Enabled = False
                    ctxtcdslpoaoremarks.Enabled = False
                    ddpcdslpoaeffectivefrom.Enabled = False
                    ddpcdslpoaeffectiveupto.Enabled = False
                    ddpcdslpoasetupdate.Enabled = False
                    ctxtcdslpoaid.Text = ""
                    grvwcdslholder.OptionsBehavior.Editable = False
                    grvwcdslmasterpoa.OptionsBehavior.Editable = False
                    grvwcdslholder_FocusedRowObjectChanged(sender, e)
                Else
                    ctxtcdslpoaid.Enabled = True
                    ctxtcdslpoagpabpaflag.Enabled = True
                    ctxtcdslpoaoperatoracflag.Enabled = True
                    ctxtcdslpoaoremarks.Enabled = True
                    ddpcdslpoaeffectivefrom.Enabled = True
                    ddpcdslpoaeffectiveupto.Enabled = True
                    ddpcdslpoasetupdate.Enabled = True
                    grvwcdslholder.OptionsBehavior.Editable = True
                    grvwcdslmasterpoa.OptionsBehavior.Editable = True

                End If
            Else
                XtraMessageBox.Show("Kindly select the mandatory fields.", "Alert")
                Exit Sub
            End If

        Catch ex As Exception
            ApplicationSettings.HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Enabled and ReadOnly are always set together, so the BOID box is editable only while instant
    ''' KYC is checked.
    ''' </summary>
    Private Sub chkcdslinstakyc_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcdslinstakyc.CheckStateChanged
        If chkcdslinstakyc.CheckState = CheckState.Checked Then
            ctxtcdslboid.Enabled = True
            ctxtcdslboid.Properties.ReadOnly = False
        Else
            ctxtcdslboid.Enabled = False
            ctxtcdslboid.Properties.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' The query counts family rows with CRN 0 that match the DP ID and BOID. Each single quote is
    ''' doubled so it stays literal in the SQL, so O'Neil becomes O''Neil.
    ''' </summary>
    Private Sub ctxtcdslboid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslboid.Validating
        Dim stringQuery As String = "", strcondition As String
        Dim dt As DataTable

        stringQuery += "select count(1) from tblfamilycdsl t "
        stringQuery += "where t.tblcdsl_crn_no=0 "
        stringQuery += "and 1=1 "
        stringQuery += "and t.tblcdsl_dp_id='" + lecdsldpid.Text.Trim().Replace("'", "''") + "'"
        stringQuery += "and t.tblcdsl_boid='" + ctxtcdslboid.Text.Trim().Replace("'", "''") + "'"

        ' This is the same level-1 token, log and encrypt sequence as in the branch lookup.
        If ApplicationSettings.SystemLevelId = 1 Then
            ApplicationSettings.QueryToken = CStr(Rnd())
            stringQuery = stringQuery + " --" + ApplicationSettings.QueryToken
            Logger.WriteLog(LogCategory.DBCommand, "QUERY: " + stringQuery)
            stringQuery = CommonCryptoEngine.EncryptSql(stringQuery, "<ENCRYPTION_KEY>")
        End If

        dt = ApplicationSettings.GetDataTable(stringQuery, ApplicationSettings.SystemLevelId)
        dt.Dispose()

        ' A duplicate is acted on only while instant KYC is checked. With a count of 1 and the box
        ' checked, the message shows and the BOID is cleared. With the box unchecked, nothing
        ' happens. e.Cancel is never set, so focus still moves on.
        If (Convert.ToInt32(dt.Rows(0)(0)) > 0 And chkcdslinstakyc.Checked) Then
            Dim ErrMsg As DialogResult
            ErrMsg = XtraMessageBox.Show("BOID already present.Please Enter Change CDSL or Enter Manual KYC Entry.", "alert", MessageBoxButtons.OK)
            ctxtcdslboid.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Only the exact text 0.00 counts as zero, so 0 or 0.0 take the non-zero branch. A zero value
    ''' alongside a 2nd or 3rd nominee first name is rejected and cleared.
    ''' </summary>
    Private Sub ctxtcdslnomperofshares_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslnomperofshares.Validating
        If ctxtcdslnomperofshares.Text.Trim() = "0.00" And (ctxtcdsl2ndnomfirstname.Text.Trim() <> "" Or ctxtcdsl3rdnomfirstname.Text.Trim() <> "") Then
            XtraMessageBox.Show("Please enter percentage number for Nominee Details", "alert", MessageBoxButtons.OK)
            ctxtcdslnomperofshares.Text = ""
        Else
            ' At zero, all four nominee and guardian groups are disabled. Otherwise the nominee
            ' groups are enabled, but the guardian groups stay disabled in both branches.
            If ctxtcdslnomperofshares.Text.Trim() = "0.00" Then
                grpcdsl2ndNomineedet.Enabled = False : grpcdsl2ndNmguardiandet.Enabled = False
                grpcdsl3rdNomineedet.Enabled = False : grpcdsl3rdNmguardiandet.Enabled = False
            Else
                grpcdsl2ndNomineedet.Enabled = True : grpcdsl2ndNmguardiandet.Enabled = False
                grpcdsl3rdNomineedet.Enabled = True : grpcdsl3rdNmguardiandet.Enabled = False
            End If

        End If
    End Sub
End Class
