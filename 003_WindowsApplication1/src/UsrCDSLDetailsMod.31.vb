' Handles editor events for the CDSL details form. It checks the GSTIN length, fills the service
' branch lookup the first time its handle is created, clears and locks the POA fields when POA
' deletion is ticked, unlocks BOID entry through the KYC checkbox, and looks up the typed BOID
' against the selected DP id. It also enables or disables the nominee groups from the share
' percentage. ClientCode and RandomNo are shared by the branch lookup and the BOID check. Option
' Compare Text makes every = and <> string test here case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Event"

    Private Sub ctxtcdslgstnumber_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtcdslgstnumber.Validated
        ' A blank GSTIN passes. Otherwise the untrimmed text must have at least 15 characters, so
        ' 14 characters brings up the error and returns focus to the field.
        If sender.Text.Trim <> "" Then
            If sender.Text.Length < 15 Then
                XtraMessageBox.Show("Please Enter a valid GSTIN ", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim ds As Object = sender.Focus()
            Else
            End If
        Else
        End If
    End Sub

    Private Sub lecdslservicebranch_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslservicebranch.HandleCreated
        Dim whereclause As String = ""
        Dim errmsg As String = ""
        Try
            With sender
                ' The lookup is filled only while it has no DataSource, so a later handle
                ' re-creation does not add the column or query again.
                If .Properties.DataSource Is Nothing Then
                    whereclause = whereclause & ""
                    ' For this client, Rnd() adds a value from 0 up to 1 to the filter. The whole
                    ' clause is then encrypted, and both the plain and encrypted forms are written
                    ' to the log.
                    If ClientCode = "qualatia" Then
                        RandomNo = Rnd()
                        whereclause = whereclause & " and a.pb_rnd_no=" & RandomNo
                        Logger.WriteLog(LogCategory.Info, "WHERE[DP] ====================================== " & whereclause)
                        whereclause = CommonCryptoEngine.EncryptSql(whereclause, "<ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Info, " EncryptSql ====================================== " & whereclause)
                    End If
                    .Properties.Columns.Add(New LookUpColumnInfo("sb_branch_name", 40, ""))
                    ' An empty BranchCodes raises an exception here, which the Catch passes to
                    ' ShowError.
                    .Properties.DataSource = GetLookupData(whereclause, ConnectionName, LoginUser, BranchCodes(0), errmsg, ClientCode).DefaultView
                    ' Display and value members are both the branch name, so the edit value is the
                    ' name itself, not a code.
                    .Properties.DisplayMember = "sb_branch_name"
                    .Properties.ValueMember = "sb_branch_name"
                    .Properties.AllowMouseWheel = False
                    .Properties.PopulateColumns()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub chkcdsldeletepoa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcdsldeletepoa.CheckedChanged
        Try
            ' POA deletion can be toggled only once a BOID is present. With an empty BOID the
            ' message shows and the handler exits, but the checkbox keeps its new state.
            If ctxtcdslboid.Text <> "" Then
                If (chkcdsldeletepoa.CheckState = CheckState.Checked) Then
                    ' Ticking clears the POA fields, disables them, locks both grids, then runs
                    ' the POA grid-row delete handler. Unticking re-enables everything but does
                    ' not restore the cleared text.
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
                    ' The delete handler is given the checkbox as sender, not the button.
                    Call btndeletepoagridrow_Click(sender, e)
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
                Dim dlgrst As DialogResult = XtraMessageBox.Show("Boid Can not be Empty when Indian Address Not Available or Updating Signatory Details..", "Warning")
                Exit Sub
            End If
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub chkcdslinstakyc_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcdslinstakyc.CheckStateChanged
        ' Enabled and ReadOnly move together, so the BOID box is editable only while KYC is
        ' ticked.
        If (chkcdslinstakyc.CheckState = CheckState.Checked) Then
            ctxtcdslboid.Enabled = True
            ctxtcdslboid.Properties.ReadOnly = False
        Else
            ctxtcdslboid.Enabled = False
            ctxtcdslboid.Properties.ReadOnly = True
        End If
    End Sub

    Private Sub ctxtcdslboid_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtcdslboid.Validating
        Dim whereclause As String = ""
        whereclause = whereclause & ""
        whereclause = whereclause & ""
        ' Single quotes are doubled, so an input such as AB'C becomes AB''C inside the quoted
        ' literal.
        whereclause = whereclause & " and a.pb_dp_id='" & lecdsldpid.Text.Trim.Replace("'", "''") & "'"
        whereclause = whereclause & " and a.pb_boid='" & ctxtcdslboid.Text.Trim.Replace("'", "''") & "'"
        If ClientCode = "qualatia" Then
            RandomNo = Rnd()
            whereclause = whereclause & " and a.pb_rnd_no=" & RandomNo
            Logger.WriteLog(LogCategory.Info, "WHERE[DP] ====================================== " & whereclause)
            whereclause = CommonCryptoEngine.EncryptSql(whereclause, "<ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Info, " EncryptSql ====================================== " & whereclause)
        End If
        Dim Dt_address As DataTable = getdependantdatatable(whereclause, ClientCode)
        ' The BOID is cleared only when no rows match and KYC is ticked. e.Cancel is never set, so
        ' focus can still leave the field.
        If (Dt_address.Rows.Count = 0 And (chkcdslinstakyc.Checked)) Then
            XtraMessageBox.Show("BOID Not Available in system.Please enter valid BOID and Try Again.", "Warning", MessageBoxButtons.OK)
            ctxtcdslboid.Text = ""
        Else
        End If
    End Sub

    Private Sub ctxtcdslnomReasoncode_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtcdslnomReasoncode.EditValueChanged
    End Sub

    Private Sub ctxtcdslnomperofshares_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtcdslnomperofshares.Validating
        ' The check compares text, not numbers, so "100.00" does not equal "100" and falls to the
        ' Else branch.
        If (ctxtcdslnomperofshares.Text.Trim = "100" And (ctxtcdsl2ndnomfirstname.Text.Trim <> "" Or ctxtcdsl3rdnomfirstname.Text.Trim <> "")) Then
            Dim dlgrst As DialogResult = XtraMessageBox.Show("3rd Nominee Allocation Should be ZERO(0) When 100% Shares Allocated For 2nd Nominee.", "Warning", MessageBoxButtons.OK)
            ctxtcdslnomperofshares.Text = ""
        Else
            ' For "100", all four nominee and guardian groups are disabled. For any other value,
            ' such as "60", the 2nd and 3rd nominee groups are enabled while both guardian groups
            ' stay disabled.
            If ctxtcdslnomperofshares.Text.Trim = "100" Then
                grpcdsl2ndNomineedet.Enabled = False
                grpcdsl2ndNmguardiandet.Enabled = False
                grpcdsl3rdNomineedet.Enabled = False
                grpcdsl3rdNmguardiandet.Enabled = False
            Else
                grpcdsl2ndNomineedet.Enabled = True
                grpcdsl2ndNmguardiandet.Enabled = False
                grpcdsl3rdNomineedet.Enabled = True
                grpcdsl3rdNmguardiandet.Enabled = False
            End If
        End If
    End Sub

#End Region
End Class
