' Event handlers for the CDSL details panel of the client master screen: code lookups, checks on
' entered codes, filling a report list, a digital-form email rule and two grid rules. Most
' handlers return at once while goFrmClientMaster.pcClientCode is empty; the list filler and the
' two grid handlers do not check it. F2 lookups put their query in the shared gcCustomSearch, show
' frmCommonSearch, then clear it. Database checks run through CreateDataTablenew on goCnnClient,
' and the SQL is first marked and encrypted when glCDSLCntxtRequired is 1. Option Compare Text
' makes every string "=" here case-insensitive, so "CHK_DEL" also matches a field named "chk_del".
Option Compare Text
Imports System.ComponentModel
Imports System.Data.OleDb
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common
Imports System.Resources
Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Looks up the bank address for the entered IFSC code and shows it in lblcdsldivibankname; it
    ''' never sets e.Cancel, so an unknown code is accepted and the label keeps its old text.
    ''' </summary>
    Private Sub ctxtcdsldivibankifsccode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdsldivibankifsccode.Validating
        Dim sSql, sMsg, sPrepareSql As String
        Dim dtseldate As DataTable

        sSql = ""
        sMsg = ""
        Try
            If goFrmClientMaster.pcClientCode = "" Then Exit Sub
            If Me.ctxtcdsldivibankifsccode.Text = "" Then Exit Sub

            sPrepareSql = String.Empty
            sPrepareSql = sPrepareSql & "select a.bnk_adr1"
            sPrepareSql = sPrepareSql & vbCrLf & " from bnk_mast a"
            ' Single quotes are doubled, so an input of O'X becomes the SQL literal 'O''X'.
            sPrepareSql = sPrepareSql & vbCrLf & " Where a.bnk_ifsc_cd = '" & Replace(Me.ctxtcdsldivibankifsccode.Text, "'", "''") & "'"
            ' The MICR filter is added only when the MICR box holds non-blank text, so the IFSC
            ' code alone can select the row.
            If Me.ctxtcdsldivibankmicr.Text.Trim() <> "" Then
                sPrepareSql = sPrepareSql & vbCrLf & " and a.bnk_mcr_cd = '" & Replace(Me.ctxtcdsldivibankmicr.Text.ToString().Trim(), "'", "''") & "'"
            End If

            If glCDSLCntxtRequired = 1 Then
                gcCDSLEncrRnd = Rnd()
                sPrepareSql = sPrepareSql & " And 1=1 /*" & gcCDSLEncrRnd
                Logger.WriteLog(LogCategory.Debug, "sPrepareSql " & "-" & sPrepareSql)
                sPrepareSql = CommonCryptoEngine.EncryptSql(sPrepareSql, "Set Encrypted Value -> CDSLBANKIFSC")
            End If
            dtseldate = CreateDataTablenew(sPrepareSql, goCnnClient, gcUserID, guuSessionKey(0), sMsg, glCDSLCntxtRequired)
            dtseldate.Dispose()
            If dtseldate IsNot Nothing Then
                If dtseldate.Rows.Count > 0 Then
                    ' The label always gets exactly 30 characters: a 45-character address keeps
                    ' its first 30, and a 12-character one gets 18 trailing spaces.
                    If Len(dtseldate.Rows(0)("bnk_adr1").ToString()) > 30 Then
                        lblcdsldivibankname.Text = dtseldate.Rows(0)("bnk_adr1").ToString().Substring(0, 30)
                    Else
                        lblcdsldivibankname.Text = dtseldate.Rows(0)("bnk_adr1").ToString().PadRight(30)
                    End If
                End If
            End If
        Catch ex As Exception
            pub_ErrorRoutine(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' F2 opens the common search over cdsl_grp_mast (code and description) and copies the chosen
    ''' code into the group code box.
    ''' </summary>
    Private Sub ctxtcdslgroupcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdslgroupcode.KeyDown
        Dim oCommonSearch As New frmCommonSearch
        Dim aryretstring() As String
        Try
            If goFrmClientMaster.pcClientCode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                ' The query is placed in the global gcCustomSearch only for the life of this
                ' dialog and reset to empty as soon as it closes.
                gcCustomSearch = "SELECT a.cdg_code, a.cdg_desc "
                gcCustomSearch = gcCustomSearch & vbCrLf & " FROM cdsl_grp_mast a "
                gcCustomSearch = gcCustomSearch & vbCrLf & ""
                oCommonSearch.ShowDialog(Me)
                gcCustomSearch = ""
                If oCommonSearch.pcSearchRetString <> "" Then
                    ' The returned row is split on gc_cApcolDelimiter and only the first column,
                    ' cdg_code, is kept; an empty return leaves the box unchanged.
                    aryretstring = Split(oCommonSearch.pcSearchRetString, gc_cApcolDelimiter)
                    ctxtcdslgroupcode.Text = aryretstring(0).ToString()
                End If
            End If
        Catch ex As Exception
            pub_ErrorRoutine(ex, Nothing)
        Finally
            ' Finally runs on every path, including the early Exit Sub when no client is loaded,
            ' so the dialog is always disposed.
            oCommonSearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Rejects a group code that has no row in cdsl_grp_mast: it shows a message, sets e.Cancel and
    ''' puts focus back on the box; a blank code is accepted.
    ''' </summary>
    Private Sub ctxtcdslgroupcode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdslgroupcode.Validating

        Try
            If goFrmClientMaster.pcClientCode = "" Then Exit Sub
            If Me.ctxtcdslgroupcode.Text.ToString().Trim() = "" Then Exit Sub

            Dim sSql, sMsg, sPrepareSql As String
            Dim dtseldate As DataTable

            sSql = ""
            sMsg = ""

            sPrepareSql = String.Empty
            ' Only the row count matters, so a constant is selected rather than any column.
            sPrepareSql = sPrepareSql & "select  0 "
            sPrepareSql = sPrepareSql & vbCrLf & " from cdsl_grp_mast a"
            sPrepareSql = sPrepareSql & vbCrLf & " Where a.cdg_code = '" & Replace(Me.ctxtcdslgroupcode.Text.ToString().Trim(), "'", "''") & "'"
            If glCDSLCntxtRequired = 1 Then
                gcCDSLEncrRnd = Rnd()
                sPrepareSql = sPrepareSql & " And 1=1 /*" & gcCDSLEncrRnd
                Logger.WriteLog(LogCategory.Debug, "sPrepareSql " & "-" & sPrepareSql)
                sPrepareSql = CommonCryptoEngine.EncryptSql(sPrepareSql, "Set Encrypted Value -> CDSLBANKIFSC")
            End If
            dtseldate = CreateDataTablenew(sPrepareSql, goCnnClient, gcUserID, guuSessionKey(0), sMsg, glCDSLCntxtRequired)
            dtseldate.Dispose()
            If dtseldate IsNot Nothing Then
                ' Zero rows means the code does not exist; with one or more rows validation passes
                ' silently.
                If dtseldate.Rows.Count = 0 Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Group Code", "ValidateCheck")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            pub_ErrorRoutine(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the annual report lookup from a fixed list built in SQL, each time the control's
    ''' handle is created.
    ''' </summary>
    Private Sub lecdslannualrpt_HandleCreated(sender As Object, e As EventArgs) Handles lecdslannualrpt.HandleCreated
        Dim sSql, sMsg, sPrepareSql As String
        Dim dtdetails As DataTable
        sSql = ""
        sMsg = ""
        Try
            With lecdslannualrpt
                ' sSql is set to "" just above, so this block always runs.
                If sSql = "" Then
                    sPrepareSql = String.Empty
                    ' The union yields a blank row, 'Holding Statement' and 'Demat Transaction',
                    ' with rpt_id 0, 0 and 1.
                    sPrepareSql = sPrepareSql & "select  0 rpt_id,' ' rpt_name"
                    sPrepareSql = sPrepareSql & vbCrLf & " union"
                    sPrepareSql = sPrepareSql & vbCrLf & " select  0 rpt_id,'Holding Statement' rpt_name"
                    sPrepareSql = sPrepareSql & vbCrLf & " union "
                    sPrepareSql = sPrepareSql & vbCrLf & "  select  1 rpt_id,'Demat Transaction' rpt_name"
                    If glCDSLCntxtRequired = 1 Then
                        gcCDSLEncrRnd = Rnd()
                        sPrepareSql = sPrepareSql & " And 1=1 /*" & gcCDSLEncrRnd
                        Logger.WriteLog(LogCategory.Debug, "sPrepareSql " & "-" & sPrepareSql)
                        sPrepareSql = CommonCryptoEngine.EncryptSql(sPrepareSql, "Set Encrypted Value -> CDSLBANKIFSC")
                    End If
                    .Properties.DataSource = CreateDataTablenew(sPrepareSql, goCnnClient, gcUserID, guuSessionKey(0), sMsg, glCDSLCntxtRequired).DefaultView()
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' With AutoComplete search and ShowDropDown.Never, typing completes a name
                    ' without the popup opening on its own.
                    .Properties.ShowDropDown = ShowDropDown.Never

                    ' Both columns are added, then the rpt_id column is hidden, so only names are
                    ' seen while rpt_id stays the edit value.
                    Dim pcColumn0 As Integer = .Properties.Columns.Add(New LookUpColumnInfo("rpt_id", 20, ""))
                    Dim pcColumn1 As Integer = .Properties.Columns.Add(New LookUpColumnInfo("rpt_name", 20, ""))
                    .Properties.DisplayMember = "rpt_name"
                    .Properties.ValueMember = "rpt_id"
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            pub_ErrorRoutine(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Ticking the digital form flag needs a communications email on the general info page; dummy
    ''' records skip this rule.
    ''' </summary>
    Private Sub chkcdsldigitalflag_CheckStateChanged(sender As Object, e As EventArgs) Handles chkcdsldigitalflag.CheckStateChanged
        If goFrmClientMaster.pcClientCode = "" Then Exit Sub
        If goFrmClientMaster.loUsrGenInfo.chkselectdummyrecord.Checked = True Then
            Exit Sub
        End If
        If chkcdsldigitalflag.CheckState = CheckState.Checked Then
            If goFrmClientMaster.loUsrGenInfo.ctxtGencorreemail.Text.ToString().Trim() = "" Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Email Id(Communications) is Mandatory for Digital Form ", "Email Check")
                ' Unticking here raises CheckStateChanged again with Unchecked, and that pass does
                ' nothing, so the message is not shown twice.
                chkcdsldigitalflag.CheckState = CheckState.Unchecked
                ' Focus goes to the empty email box so the user can fill it in before ticking
                ' again.
                Dim mfocus As Boolean = goFrmClientMaster.loUsrGenInfo.ctxtGencorreemail.Focus
                Exit Sub
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Handles the delete checkbox in the fees grid: after a Yes the focused row is deleted, and
    ''' after a No the tick is cleared.
    ''' </summary>
    Private Sub repochkcdslfeedel_EditValueChanged(sender As Object, e As EventArgs) Handles repochkcdslfeedel.EditValueChanged
        Try
            With grvwcdslfeesdetails
                ' Row handle 0, the first data row, is never deleted through this checkbox.
                If .FocusedRowHandle = 0 Then Exit Sub
                If .FocusedColumn.FieldName = "CHK_DEL" Then
                    If CType(sender, CheckEdit).Checked = True Then
                        If XtraMessageBox.Show("Are you sure want to delete the Row ?", gc_cAppName, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            .DeleteRow(.FocusedRowHandle)
                            .RefreshData()
                            ' After the refresh, the last row's chk_del value is set to "False".
                            .SetRowCellValue(.RowCount - 1, "chk_del", "False")
                        Else
                            ' On No, the cell is reset to 0 and the editor is closed and validated
                            ' so the grid keeps the cleared value.
                            .SetRowCellValue(.FocusedRowHandle, "CHK_DEL", 0)
                            .CloseEditor()
                            Dim vl_validate As Boolean = .ValidateEditor()
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            pub_ErrorRoutine(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F2 lists each distinct non-blank remission issuer scheme, sorted, and copies the chosen one
    ''' into this box; the handler below does the same for ctxtcdslremmisschm.
    ''' </summary>
    Private Sub ctxtcdslremissischmcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdslremissischmcode.KeyDown
        Dim oCommonSearch As New frmCommonSearch
        Dim aryretstring() As String
        Try
            If goFrmClientMaster.pcClientCode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                gcCustomSearch = "SELECT distinct rem_iss_schm"
                ' trim(...) is not null drops null and blank schemes alike, on databases that
                ' treat an empty string as null.
                gcCustomSearch = gcCustomSearch & vbCrLf & " FROM cdsl_rem_issschm_mast where trim(rem_iss_schm) is not null order by 1 "
                gcCustomSearch = gcCustomSearch & vbCrLf & ""
                oCommonSearch.ShowDialog(Me)
                gcCustomSearch = ""
                If oCommonSearch.pcSearchRetString <> "" Then
                    aryretstring = Split(oCommonSearch.pcSearchRetString, gc_cApcolDelimiter)
                    ctxtcdslremissischmcode.Text = aryretstring(0).ToString()
                End If
            End If
        Catch ex As Exception
            pub_ErrorRoutine(ex, Nothing)
        Finally
            oCommonSearch.Dispose()
        End Try

    End Sub

    Private Sub ctxtcdslremmisschm_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdslremmisschm.KeyDown
        Dim oCommonSearch As New frmCommonSearch
        Dim aryretstring() As String
        Try
            If goFrmClientMaster.pcClientCode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                gcCustomSearch = "SELECT distinct rem_iss_schm"
                gcCustomSearch = gcCustomSearch & vbCrLf & " FROM cdsl_rem_issschm_mast where trim(rem_iss_schm) is not null order by 1 "
                gcCustomSearch = gcCustomSearch & vbCrLf & ""
                oCommonSearch.ShowDialog(Me)
                gcCustomSearch = ""
                If oCommonSearch.pcSearchRetString <> "" Then
                    aryretstring = Split(oCommonSearch.pcSearchRetString, gc_cApcolDelimiter)
                    ctxtcdslremmisschm.Text = aryretstring(0).ToString()
                End If
            End If
        Catch ex As Exception
            pub_ErrorRoutine(ex, Nothing)
        Finally
            oCommonSearch.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Sends the scheme list query to goFrmClientMaster.ValidateEntry and cancels leaving the box
    ''' when it returns False; a blank entry is accepted.
    ''' </summary>
    Private Sub ctxtcdslremissischmcode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdslremissischmcode.Validating
        Try
            If goFrmClientMaster.pcClientCode = "" Then Exit Sub
            If Me.ctxtcdslremissischmcode.Text.Trim() = "" Then Exit Sub
            Dim chkresult As Boolean = goFrmClientMaster.ValidateEntry("SELECT distinct rem_iss_schm" & vbCrLf & " FROM cdsl_rem_issschm_mast where trim(rem_iss_schm) is not null order by 1 " & vbCrLf & "", "", "", "", "")
            If chkresult = False Then
                e.Cancel = True
            Else
            End If
        Catch ex As Exception
            pub_ErrorRoutine(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same check as the one above, applied to ctxtcdslremmisschm.
    ''' </summary>
    Private Sub ctxtcdslremmisschm_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdslremmisschm.Validating
        Try
            If goFrmClientMaster.pcClientCode = "" Then Exit Sub
            If Me.ctxtcdslremmisschm.Text.Trim() = "" Then Exit Sub
            Dim chkresult As Boolean = goFrmClientMaster.ValidateEntry("SELECT distinct rem_iss_schm" & vbCrLf & " FROM cdsl_rem_issschm_mast where trim(rem_iss_schm) is not null order by 1 " & vbCrLf & "", "", "", "", "")
            If chkresult = False Then
                e.Cancel = True
            Else
            End If
        Catch ex As Exception
            pub_ErrorRoutine(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Stops the shares and master checkboxes in the auto-email grid from opening an editor on rows
    ''' whose ser_catg is "R".
    ''' </summary>
    Private Sub grvwcdslautoemail_ShowingEditor(sender As Object, e As CancelEventArgs) Handles grvwcdslautoemail.ShowingEditor
        Try
            With grvwcdslautoemail
                ' Negative handles, such as group rows or the new-item row, are left editable.
                If .FocusedRowHandle < 0 Then Exit Sub
                If .FocusedColumn.FieldName = "cdsl_chk_sharesoh" Or .FocusedColumn.FieldName = "cdsl_chk_master" Then
                    If .GetRowCellValue(.FocusedRowHandle, "ser_catg") = "R" Then
                        e.Cancel = True
                    End If
                End If
            End With
        Catch ex As Exception
            pub_ErrorRoutine(ex, Nothing)
        End Try
    End Sub

End Class
