' Checks the first-holder KRA entry fields and saves them. Checks run in a fixed order, and the
' first empty or invalid field gets a tooltip on its control and stops the save. After a Yes on
' the prompt, the handler writes the KRA row for the client's address reference id. If PAN-wise
' update is ticked, it repeats that write for each selected PAN's client id, then locks the form
' and reloads details, grid and row colours. The two writer functions each build a column list
' (leading "1", login name, key condition, delete flag, audit stamps, scheme flag) and pass it to
' Insert_Update_Delete_Proc for gc_CLIENTKRADTLS. Option Compare Text makes the string = and <>
' tests in this file ignore case, so agency names and empty checks match in any casing.
Option Compare Text

Imports TORVEDOR.GenFun
Imports System.Data
Imports System.Net.Mail
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Runtime.InteropServices
Imports DevExpress.XtraBars
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraGrid
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit
Imports System.Drawing.Imaging
Imports System.Drawing
Imports LDEncryptDecrypt
Imports DevExpress.XtraCharts
Imports DevExpress.XtraScheduler
Imports System.Linq
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Text

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    '==============================================================================================================
    Private Sub ckhFHKYCVerified_CheckedChanged() Handles Me.FHKYCVerifiedChanged
        Try
            ' Each field in the chain is mandatory, and only the first empty one is flagged, so
            ' the user fixes them one at a time before trying again.
            If ctxtfhkraentity.Text = "" Then
                LDToolTip.ShowToolTip(ctxtfhkraentity, "Enter Company Name", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Exit Sub
            ElseIf ctxtfhkraposcode.Text = "" Then
                LDToolTip.ShowToolTip(ctxtfhkraposcode, "POS Code Can be given in any case but should be provided by CAMS KRA", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Exit Sub
            ElseIf ddpfhkraappldt.Text = "" Then
                LDToolTip.ShowToolTip(ddpfhkraappldt, "Enter KYC Application date", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Exit Sub
            ElseIf ctxtfhkraapplno.Text = "" Then
                LDToolTip.ShowToolTip(ctxtfhkraapplno, "Enter KYC Application no", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Exit Sub
            End If
            ' When index 16 of gArr_ClientAddDtl equals "IL & FS KRA", all correspondence and
            ' permanent address proof checks are skipped. For any other value, the proof type,
            ' reference id and proof date are required for both addresses.
            If gArr_ClientAddDtl(16) <> "IL & FS KRA" Then
                If lefhkracorraddressproof.Text = "" Then
                    LDToolTip.ShowToolTip(lefhkracorraddressproof, "Select Address Proof", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                ElseIf ctxtfhkracorrrefid.Text = "" Then
                    LDToolTip.ShowToolTip(ctxtfhkracorrrefid, "Enter ReferenceId", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                If gArr_ClientAddDtl(16) <> "IL & FS KRA" Then
                    If ddpfhkracorrproofdt.Text = "" Then
                        LDToolTip.ShowToolTip(ddpfhkracorrproofdt, "Enter Date as on Proof", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    End If
                End If
                If lefhkraPFRAddproof.Text = "" Then
                    LDToolTip.ShowToolTip(lefhkraPFRAddproof, "Select Perm Address Proof", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                ElseIf ctxtfhkraPFRrefid.Text = "" Then
                    LDToolTip.ShowToolTip(ctxtfhkraPFRrefid, "Enter ReferenceId", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                If gArr_ClientAddDtl(16) <> "IL & FS KRA" Then
                    If ddpfhkrapfrproofdt.Text = "" Then
                        LDToolTip.ShowToolTip(ddpfhkrapfrproofdt, "Enter Date as on Proof", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    End If
                End If
            End If
            If lefhkraAnnualIncome.Text = "" Then
                LDToolTip.ShowToolTip(lefhkraAnnualIncome, "Select Annual Income", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Exit Sub
            ElseIf lefhkraMaritalstatus.Text = "" Then
                LDToolTip.ShowToolTip(lefhkraMaritalstatus, "Select Material Status", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Exit Sub
            End If
            ' This applies only when the value is "FIL KRA". If occupation is Others, an
            ' other-occupation text of length 0 or 1 counts as missing, so "A" is rejected and
            ' "AB" passes.
            If gArr_ClientAddDtl(16) = "FIL KRA" Then
                If lefhkraoccupation.Text.ToUpper = "OTHERS" And (ctxtfhkraoccupationother.Text = "" Or ctxtfhkraoccupationother.Text.Length = 1) Then
                    LDToolTip.ShowToolTip(ctxtfhkraoccupationother, "Enter Occupation", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
            End If
            ' A blank date is skipped. A filled date goes through CDate, so text that is not a
            ' date throws and lands in Handle_Exception. The test is strictly greater than
            ' gcs_TODAY_DATE, so today's date is accepted.
            If ddpfhkranetworthdt.Text.Trim <> "" Then
                If CDate(ddpfhkranetworthdt.Text) > gcs_TODAY_DATE Then
                    LDToolTip.ShowToolTip(ddpfhkranetworthdt, "Future Date is not allowed", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
            End If
            If ddpfhkraincomedate.Text.Trim <> "" Then
                If CDate(ddpfhkraincomedate.Text) > gcs_TODAY_DATE Then
                    LDToolTip.ShowToolTip(ddpfhkraincomedate, "Future Date is not allowed", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
            End If

            KYCDtls_Validation()
            ' The prompt has three outcomes. Yes saves. No leaves the form in edit mode untouched.
            ' Cancel drops the edits by switching to read-only and reloading from
            ' Client_Add_RefId.
            Dim ssMsgReturn As String = XtraMessageBox.Show(Message_Saving, MSG_ZENSATRO & Text, MessageBoxButtons.YesNoCancel)
            If ssMsgReturn = MsgBoxResult.Yes Then
                ' The stored reference id string is converted to Integer for the parameter. A
                ' False result (procedure failure or the existing-KRA block) stops everything
                ' here, including the PAN-wise loop and the reload.
                If fnc_InserUpdateDeleteKRADtls(dtClientAdd.Rows(0)("CCMCLADDREFID").ToString) = False Then
                    Exit Sub
                End If
                Dim ls_panno As String = String.Empty
                Dim lds_INDPANInfo As New DataTable
                Dim lin_CCMCLID As Integer = 0
                Dim lin_INDCLIENTPANID As Integer = 0
                If chkPANwiseUpdate.Checked = True Then
                    ' SelectedValues comes back comma-separated. For example, "P1,P2" splits into
                    ' two entries, and each one is looked up with query mode 4, with the PAN
                    ' passed as the ninth argument.
                    ls_panno = lePANClientDetails.SelectedValues
                    If ls_panno.Trim <> "" Then
                        Dim larr_CLPANNO As String() = Split(ls_panno, ",")
                        Dim ls_CLINDPANInfo As String
                        For Each ls_PAN As String In larr_CLPANNO
                            ls_CLINDPANInfo = ""
                            ls_CLINDPANInfo = objGenFun.getkradetails(gcs_COMPANYCODE, 4, "", "", "", "", "", "", ls_PAN, "", gen_ARR)
                            lds_INDPANInfo = dssearchbasic(ls_CLINDPANInfo, gen_ARR)
                            ' A PAN that returns no row is skipped without a message. Otherwise
                            ' the first row's CCMCLID becomes the key for that client's KRA write.
                            If lds_INDPANInfo.Rows.Count > 0 Then
                                lin_CCMCLID = lds_INDPANInfo.Rows(0).Item("CCMCLID")
                                lin_INDCLIENTPANID = lds_INDPANInfo.Rows(0).Item("CCMCLCLIENTPANID")
                                ' The loop stops at the first failed write. Rows already written
                                ' for earlier PANs in the list are not undone.
                                If fnc_InserUpdateDeleteKRADtls(lin_CCMCLID) = False Then
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                End If

                ' This runs only after every write has succeeded. The form is locked and the
                ' toolbar set to DATA mode, then the screens reload from row 0's reference id so
                ' they show the saved state.
                objFormFun.LD_EnableChange(Me, False)
                objToolBarFun.LD_EnableDisableToolBar(LDBarManager, "DATA")
                ShowKRADetails(dtClientAdd.Rows(0)("CCMCLADDREFID").ToString)
                ShowKRAGrid(dtClientAdd.Rows(0)("CCMCLADDREFID").ToString)
                ChangeColorOfGridView(dtClientAdd.Rows(0)("CCMCLADDREFID").ToString)

                ' The director grid becomes read-only and transmission is enabled only on this
                ' successful Yes path. Cancel does not touch either.
                grVwkradirector.OptionsBehavior.Editable = False
                btnTransmitToLD.Enabled = True
            ElseIf ssMsgReturn = MsgBoxResult.No Then
            ElseIf ssMsgReturn = MsgBoxResult.Cancel Then
                objFormFun.LD_EnableChange(Me, False)
                objToolBarFun.LD_EnableDisableToolBar(LDBarManager, "DATA")
                ShowKRADetails(Client_Add_RefId)
                ShowKRAGrid(Client_Add_RefId)
                ChangeColorOfGridView(Client_Add_RefId)
            End If
        Catch ex As Exception
            ' Any exception, including a CDate parse failure or an id conversion failure, is
            ' passed to Handle_Exception with this form.
            Handle_Exception(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The parameter is used as the CCMCLADDREFID key condition, whatever its name says. The caller
    ''' gets True only when the procedure's result starts with the success code in gen_ARR(0).
    ''' </summary>
    Private Function fnc_InserUpdateDeleteKRADtls(cjn_CLIENTPANID As Integer) As Boolean
        Dim lar_ColIdArrayList As New ArrayList
        Dim ls_Query As String = ""
        Dim lds_Query As New DataTable
        Dim message As String = ""
        message = ""
        ' The wait form covers only the list building. Finally hides it even on the early exit, so
        ' it is already gone when the procedure call below runs.
        WaitForm.Instance.ShowWaitForm()
        Try
        With lar_ColIdArrayList
            .Add("1")
            .Add(LoginName)
            .Add("CCMCLADDREFID=" & cjn_CLIENTPANID)
            ' Ticking second-holder delete first runs query mode 5 for this key. Any returned row
            ' blocks the write, and Exit Function then returns the Boolean default False, which
            ' the caller treats as failure.
            If ChkSHDelete.CheckState = CheckState.Checked Then
                ls_Query = objGenFun.getkradetails(gcs_COMPANYCODE, 5, "", cjn_CLIENTPANID, "", "", "", "", "", "", gen_ARR)
                lds_Query = getValues(ls_Query, Oracle_Connection, Oracle_ADP, Oracle_CMD, gen_ARR)
                If lds_Query.Rows.Count > 0 Then
                    Dim msgret As DialogResult = XtraMessageBox.Show("KRA detail is there for this PAN. So please delete the PAN through second holder details screen first.", MSG_ZENSATRO)
                    Exit Function
                Else
                    ' Delete flag S marks the second holder, T the third holder, A both, and N no delete.
                    If ChkTHDelete.CheckState = CheckState.Checked Then
                        .Add("CCMRCDELFLAG='A'")
                    Else
                        .Add("CCMRCDELFLAG='S'")
                    End If
                End If
            ElseIf ChkTHDelete.CheckState = CheckState.Checked Then
                .Add("CCMRCDELFLAG='T'")
            ElseIf ChkSHDelete.CheckState = CheckState.Checked And ChkTHDelete.CheckState = CheckState.Checked Then
                .Add("CCMRCDELFLAG='A'")
            Else
                .Add("CCMRCDELFLAG='N'")
            End If
            ' The timestamps are concatenated as text in the current culture's date format. Each
            ' one takes its own Now, so the insert and update stamps can differ slightly.
            .Add("CCMRCinsDT='" & System.DateTime.Now & "'")
            .Add("CCMRCupdateDT='" & System.DateTime.Now & "'")
            .Add("CCMRCBRANCHCODE='" & CP_BRANCH_CODE & "'")
            .Add("CCMRCLOGINNAME='" & LoginName & "'")
            .Add("CCMRCSYSTEMID='" & gcs_SYSTEMIP & "'")
            .Add("CCMRCSYSTEMNAME='" & gcs_SYSTEMNAME & "'")
            ' Scheme value 1 marks rows written by this function. The companion function writes 0.
            .Add("CCMCLFHKRASCHEME='" & 1 & "'")
        End With
        Finally
            WaitForm.Instance.HideWaitForm()
        End Try
        Dim ret_Message As String = String.Empty
        ls_Query = Insert_Update_Delete_Proc(gc_CLIENTKRADTLS, lar_ColIdArrayList, Oracle_Connection, Oracle_ADP, Oracle_CMD, gArr, G_ERR_GENERATE, OraTran, gen_ARR(0), ret_Message)
        ' The result string begins with a two-character status code. On a mismatch, the whole
        ' message minus its last character is shown, so a 10-character result shows 9. On success,
        ' the text after the code is shown.
        If ls_Query.Substring(0, 2) <> gen_ARR(0) Then
            XtraMessageBox.Show(ls_Query.Substring(0, ls_Query.Length - 1), MSG_ZENSATRO)
            Return False
        End If
        Dim msgReturn As DialogResult = XtraMessageBox.Show(ls_Query.Substring(2), MSG_ZENSATRO & Text)
        ' The list is only cleared on the success path. The failure and early-exit paths leave it
        ' to go out of scope.
        lar_ColIdArrayList.Clear()
        lar_ColIdArrayList = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Builds the same column list and makes the same procedure call as
    ''' fnc_InserUpdateDeleteKRADtls, with two differences. The existing-KRA check is keyed by row 0
    ''' of dtClientAdd instead of the parameter, and the scheme flag is 0.
    ''' </summary>
    Private Function fnc_InserUpdateDeleteKRASDtls(cin_clientKRAID As Integer) As Boolean
        Dim lar_ColIdArrayList As New ArrayList
        Dim ls_Query As String = ""
        Dim ls_ChkQuery As String = ""
        Dim lds_Query As New DataTable
        Dim message As String = ""
        message = ""
        WaitForm.Instance.ShowWaitForm()
        Try
        With lar_ColIdArrayList
            .Add("1")
            .Add(LoginName)
            .Add("CCMCLADDREFID=" & cin_clientKRAID)
            If ChkSHDelete.CheckState = CheckState.Checked Then
                ' This key comes from the loaded client row, not from cin_clientKRAID, so the
                ' block depends on that client's KRA data. The written row is still keyed by the
                ' parameter.
                Dim IND_Client_Add_REfId As String = dtClientAdd.Rows(0)("CCMCLADDREFID").ToString
                ls_Query = objGenFun.getkradetails(gcs_COMPANYCODE, 5, "", IND_Client_Add_REfId, "", "", "", "", "", "", gen_ARR)
                lds_Query = getValues(ls_Query, Oracle_Connection, Oracle_ADP, Oracle_CMD, gen_ARR)
                If lds_Query.Rows.Count > 0 Then
                    Dim msgret As DialogResult = XtraMessageBox.Show("KRA detail is there for this PAN. So please delete the PAN through second holder details screen first.", MSG_ZENSATRO)
                    ' Exits with the default False, same as the other writer, after the wait form
                    ' is hidden by Finally.
                    Exit Function
                Else
                    If ChkTHDelete.CheckState = CheckState.Checked Then
                        .Add("CCMRCDELFLAG='A'")
                    Else
                        .Add("CCMRCDELFLAG='S'")
                    End If
                End If
            ElseIf ChkTHDelete.CheckState = CheckState.Checked Then
                .Add("CCMRCDELFLAG='T'")
            ElseIf ChkSHDelete.CheckState = CheckState.Checked And ChkTHDelete.CheckState = CheckState.Checked Then
                .Add("CCMRCDELFLAG='A'")
            Else
                .Add("CCMRCDELFLAG='N'")
            End If
            .Add("CCMRCinsDT='" & System.DateTime.Now & "'")
            .Add("CCMRCupdateDT='" & System.DateTime.Now & "'")
            .Add("CCMRCBRANCHCODE='" & CP_BRANCH_CODE & "'")
            .Add("CCMRCLOGINNAME='" & LoginName & "'")
            .Add("CCMRCSYSTEMID='" & gcs_SYSTEMIP & "'")
            .Add("CCMRCSYSTEMNAME='" & gcs_SYSTEMNAME & "'")
            ' Scheme value 0 tells rows written here apart from those written with 1.
            .Add("CCMCLFHKRASCHEME='" & 0 & "'")
        End With
        Finally
            WaitForm.Instance.HideWaitForm()
        End Try
        Dim ret_Message As String = String.Empty
        ls_Query = Insert_Update_Delete_Proc(gc_CLIENTKRADTLS, lar_ColIdArrayList, Oracle_Connection, Oracle_ADP, Oracle_CMD, gArr, G_ERR_GENERATE, OraTran, gen_ARR(0), ret_Message)
        ' Uses the same two-character status check and message trimming as the other writer.
        If ls_Query.Substring(0, 2) <> gen_ARR(0) Then
            XtraMessageBox.Show(ls_Query.Substring(0, ls_Query.Length - 1), MSG_ZENSATRO)
            Return False
        End If
        Dim msgReturn As DialogResult = XtraMessageBox.Show(ls_Query.Substring(2), MSG_ZENSATRO & Text)
        lar_ColIdArrayList.Clear()
        lar_ColIdArrayList = Nothing
        Return True
    End Function

End Class
