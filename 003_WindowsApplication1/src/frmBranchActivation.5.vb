' Saves branch activation settings in two stages: it writes the contents of the editing grids to
' tab-separated history files on a shared path and uploads them, then it sends a list of
' "key|value" entries that name those files to a remote service. The login type chosen in
' cboLoginType decides which grids are written: either only the other-permission grid, or the
' branch, brokerage and profile grids. The fields strbranchCode and strSocityNm are read by the
' save and the F2 lookup but are not assigned here. The form also exports branch data to Excel
' through MarketMgmt. Option Compare Text makes string comparisons case-insensitive, so the login
' type matches in any case.
Option Compare Text
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.IO
Imports CCMService.Authentication
Partial Public Class frmBranchActivation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Sent to the service as the "2|" entry. While it is empty, the F2 branch lookup does nothing.
    ''' </summary>
    Dim strbranchCode As String
    Dim strSocityNm As String
    Dim MarketMgmt As clsMasterother

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim strHistoryFileName As String
        Dim strHistoryFileName2 As String
        Dim strHistoryFileName3 As String
        Dim Permissionatm As String = "Pg_auth"
        Dim PermissionATMID As String = "sm_format"
        ' When the permission check fails, the save stops before any file is written or any
        ' service is called.
        If validateATM(Permissionatm, PermissionATMID) = False Then
            Exit Sub
        End If


        If ctxtOperatorname.Text = "" Then
            Dim strmsg As DialogResult = XtraMessageBox.Show("  Please Select Operator Name..!!", gc_ReportCaption & Me.Text, MessageBoxButtons.OK)
            ctxtOperatorname.Focus()
            Exit Sub
        End If

        ' Committing in-progress cell edits first makes GetRowCellValue return what the user typed
        ' rather than the value held before the edit.
        Me.grVwBranchActivation.CloseEditor()
        Me.grvwFirmDetail.CloseEditor()
        Me.grVwuserbrokerage.CloseEditor()
        Me.grVwuserProfile.CloseEditor()

        ' The save is audited before the confirmation prompt, so it is recorded even if the user
        ' then answers No.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, ApexMainScreen.mnubractivation)

        ' For these six login types only the other-permission grid is written. File names 2 and 3
        ' are set to empty strings, so the service receives "brokerage|" and "UserProfile|" with
        ' no value.
        If cboLoginType.Text = "BRANCH A/C MASTER" Or cboLoginType.Text = "BRANCH USER DETAIL" Or cboLoginType.Text = "BRANCH USER PROFILE" Or cboLoginType.Text = "BRANCH FIRM DETAIL" Or cboLoginType.Text = "OTHER PARTY A/C MASTER" Or cboLoginType.Text = "BRANCH USER OTHER PERMISSION DETAIL" Then

            ' The suffix is a new GUID in compact form, so each history file name is unique.
            strHistoryFileName = "\SaveHistory_" & Format(Now, "dd-MMM-yyyy") & Guid.NewGuid().ToString("N") & ".txt"

            ' The history name begins with a backslash, so the full path is
            ' SharedFilePath\BranchA/c\SaveHistory_…txt. Only the bare name is passed to
            ' Upload_Final_File and to the service.
            Dim mywriter As New StreamWriter(SharedFilePath & "\BranchA/c" & strHistoryFileName, False, System.Text.Encoding.Default)

            Dim sline As String = ""

            ' Each row becomes one line of tab-separated values with a trailing tab. For example,
            ' values X, Y, Z give "X<tab>Y<tab>Z<tab>". The file always ends with "<EOF>", even
            ' when the grid has no rows.
            If Me.grvwOherPermit.RowCount > 0 Then
                sline = ""
                Dim inx As Integer
                For inx = 0 To Me.grvwOherPermit.RowCount - 1
                    sline = sline & Me.grvwOherPermit.GetRowCellValue(inx, "First_UserType") & vbTab & Me.grvwOherPermit.GetRowCellValue(inx, "Second_UserType") & vbTab & Me.grvwOherPermit.GetRowCellValue(inx, "Type_of_Tab") & vbTab
                    mywriter.WriteLine(sline)
                    sline = ""
                Next
                sline = "<EOF>"
                mywriter.WriteLine(sline)
                mywriter.Close()
            Else
                sline = "<EOF>"
                mywriter.WriteLine(sline)
                mywriter.Close()
            End If

            ' The upload result is stored but never checked, so the save goes on even if the
            ' upload fails.
            Dim blnsaveaudittr As Boolean = Upload_Final_File(SharedFilePath, strHistoryFileName)

            strHistoryFileName2 = ""
            strHistoryFileName3 = ""

        Else
            strHistoryFileName = "\SaveHistory_" & Format(Now, "dd-MMM-yyyy") & Guid.NewGuid().ToString("N") & ".txt"

            Dim mywriter As New StreamWriter(SharedFilePath & "\BranchA/c" & strHistoryFileName, False, System.Text.Encoding.Default)
            Dim sline As String = ""
            If Me.grVwBranchActivation.RowCount > 0 Then
                sline = ""
                Dim inx As Integer
                ' The number of rows comes from dtbranch, while the values are read from the grid
                ' by row index.
                For inx = 0 To dtbranch.Rows.Count - 1
                    sline = sline & Me.grVwBranchActivation.GetRowCellValue(inx, "branch_cd") & vbTab & Me.grVwBranchActivation.GetRowCellValue(inx, "SOCITY_NM") & vbTab & Me.grVwBranchActivation.GetRowCellValue(inx, "IsBranchClosedKyc") & vbTab
                    mywriter.WriteLine(sline)
                    sline = ""
                Next
                sline = "<EOF>"
                mywriter.WriteLine(sline)
                mywriter.Close()
            Else
                sline = "<EOF>"
                mywriter.WriteLine(sline)
                mywriter.Close()
            End If


            strHistoryFileName2 = "\SaveHistory_" & Format(Now, "dd-MMM-yyyy") & Guid.NewGuid().ToString("N") & ".txt"

            mywriter = New StreamWriter(SharedFilePath & "\BranchA/c" & strHistoryFileName2, False, System.Text.Encoding.Default)
            sline = ""
            If Me.grVwuserbrokerage.RowCount > 0 Then
                sline = ""
                Dim inx As Integer
                For inx = 0 To Me.grVwuserbrokerage.RowCount - 1
                    ' Each brokerage line carries four columns, and the password column is written
                    ' exactly as the grid holds it.
                    sline = sline & Me.grVwuserbrokerage.GetRowCellValue(inx, "Login") & vbTab & Me.grVwuserbrokerage.GetRowCellValue(inx, "Branch") & vbTab & Me.grVwuserbrokerage.GetRowCellValue(inx, "date_allowed") & vbTab & Me.grVwuserbrokerage.GetRowCellValue(inx, "Enc_Pwd") & vbTab
                    mywriter.WriteLine(sline)
                    sline = ""
                Next
                sline = "<EOF>"
                mywriter.WriteLine(sline)
                mywriter.Close()
            Else
                sline = "<EOF>"
                mywriter.WriteLine(sline)
                mywriter.Close()
            End If

            strHistoryFileName3 = "\SaveHistory_" & Format(Now, "dd-MMM-yyyy") & Guid.NewGuid().ToString("N") & ".txt"
            mywriter = New StreamWriter(SharedFilePath & "\BranchA/c" & strHistoryFileName3, False, System.Text.Encoding.Default)

            sline = ""
            If Me.grVwuserProfile.RowCount > 0 Then
                sline = ""
                Dim inx As Integer
                For inx = 0 To Me.grVwuserProfile.RowCount - 1
                    sline = sline & Me.grVwuserProfile.GetRowCellValue(inx, "User_Login") & vbTab & Me.grVwuserProfile.GetRowCellValue(inx, "Branch_cd") & vbTab & Me.grVwuserProfile.GetRowCellValue(inx, "Sub_broker") & vbTab
                    mywriter.WriteLine(sline)
                    sline = ""
                Next
                sline = "<EOF>"
                mywriter.WriteLine(sline)
                mywriter.Close()
            Else
                sline = "<EOF>"
                mywriter.WriteLine(sline)
                mywriter.Close()
            End If

            ' The three uploads start only after all three writers have been closed, so each file
            ' is complete before it is sent.
            Dim blnbranchsaveaudittr As Boolean = Upload_Final_File(SharedFilePath, strHistoryFileName)

            Dim blnuserbrokeragesaveaudittr As Boolean = Upload_Final_File(SharedFilePath, strHistoryFileName2)

            Dim blnuserprofilesaveaudittr As Boolean = Upload_Final_File(SharedFilePath, strHistoryFileName3)
        End If

        Dim iconfirmCustData As String
        ' The dialog result is stored in a String and compared with vbYes. Both No and Cancel skip
        ' the update, but the history files written above remain.
        iconfirmCustData = XtraMessageBox.Show("Do you want to update Data....!!", gc_ReportCaption & Me.Text, MessageBoxButtons.YesNoCancel)

        If iconfirmCustData = vbYes Then
            Try
                Dim strLoginAllow As String
                ' Each checkbox is mapped to "Y" or "N". An indeterminate state also counts as
                ' "N".
                strLoginAllow = IIf(nchkAllowLogin.CheckState = CheckState.Checked, "Y", "N")

                Dim strSubHO As String
                strSubHO = IIf(nchkSubHO.CheckState = CheckState.Checked, "Y", "N")

                Dim strOperatorname As String = ""
                Dim strcTxtUserCreatedAs As String = ""
                strOperatorname = ctxtOperatorname.Text.Trim
                strcTxtUserCreatedAs = cTxtUserCreatedAS.Text.Trim

                Dim ArryData As New ArrayList
                Dim ArrayRet As String
                ' The first entry is a fixed tag and every later entry is "key|value". The three
                ' file-name entries refer the service to the files uploaded above.
                ArryData.Add("CCMWEB")


                ArryData.Add("2|" & strbranchCode)
                ArryData.Add("Operator_nm|" & ctxtOperatorname.Text.Trim)
                ArryData.Add("branch_cd|" & ctxtBranchCode.Text.Trim)
                ArryData.Add("login_allowed|" & strLoginAllow)
                ArryData.Add("IsSubHo|" & strSubHO)
                If strSocityNm = "" Then
                    ArryData.Add("Socity_nm|")
                Else
                    ArryData.Add("Socity_nm|" & strSocityNm)
                End If
                ArryData.Add("branchAcDtls|" & strHistoryFileName)
                ArryData.Add("brokerage|" & strHistoryFileName2)
                ArryData.Add("UserProfile|" & strHistoryFileName3)
                ArryData.Add("Reckey|" & gc_MacAddr)
                ArryData.Add("LoginType|" & cboLoginType.Text.Trim)

                ' The reply is one string. A reply that starts with "OK" means success.
                ArrayRet = clscall.InvokeService_ccm(ccm_AllTR, ArryData, C_APPQ, C_COMMON_ARRAYPKG, C_COMMON_ARRAYPROC(0), 1)
                Dim ArrayData() As String
                ' The reply is split on Chr(1). On failure, the first segment is shown without its
                ' two-character prefix. On success, the whole reply is shown without "OK"; for
                ' example, "OKSaved" displays "Saved". A reply shorter than two characters makes
                ' Substring throw, and the Catch block handles that.
                ArrayData = Split(ArrayRet, Chr(1))
                If ArrayRet.Substring(0, 2) <> "OK" Then
                    Dim XtraMessageBox As DialogResult
                    XtraMessageBox = DevExpress.XtraEditors.XtraMessageBox.Show(ArrayData(0).Substring(2), gc_ReportCaption & Me.Text, MessageBoxButtons.OK)

                    Exit Sub
                Else
                    Dim XtraMessageBox As DialogResult
                    XtraMessageBox = DevExpress.XtraEditors.XtraMessageBox.Show(ArrayRet.Substring(2), gc_ReportCaption & Me.Text, MessageBoxButtons.OK)


                    ' After a successful save the form is cleared, and the entry list is emptied.
                    cmdClear_Click()

                    ArryData.Clear()
                End If
            Catch ex As Exception
                HandleError(ex, Me)
            End Try

        End If

    End Sub

    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click

        Dim errorX As String = ""
        Dim str_file1 As String = ""
        Dim DTExcel As New DataTable
        ' Branch data is requested with mode 6, and the returned string is turned into a
        ' DataTable. Any conversion error text goes into errorX, which is not used afterward.
        str_file1 = MarketMgmt.getBranchActivation(MachineWINNAME, 6, "", "", "", 0, "", MachineID)
        DTExcel = clscall.convertArrayToDT(str_file1, C_APPQ, C_COMMON_ARRAYPKG, C_COMMON_ARRAYPROC(0), errorX, MachineID)

        ' The Excel action is audited only after the export call returns.
        clsFunction.WriteReportExcel(DTExcel, Me, True, Nothing, Nothing, False, True, False)
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, ApexMainScreen.mnubractivation)
    End Sub


    ''' <summary>
    ''' Only maximizing has an effect: it sends the main screen's logo and motto controls behind
    ''' other controls. Normal and minimized states leave everything unchanged.
    ''' </summary>
    Private Sub frmOTFPermission_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            ApexMainScreen.PicApexLogo.SendToBack()
            ApexMainScreen.PnlCntrApexlogo.SendToBack()
            ApexMainScreen.lblapexMoto.SendToBack()
            ApexMainScreen.PnlApexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            Exit Sub
        End If
    End Sub

    Private Sub ctxtBranchCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtBranchCode.KeyDown
        ' The search form is created before the Try block, so the Finally block disposes of it on
        ' every path, including the early Exit Sub.
        Dim objSearch As New frmCommonSearch
        Try
            If strbranchCode = "" Then
                Exit Sub
            Else
                If e.KeyCode = Keys.F2 Then
                    ' pcStrSearchTemp tells the shared search dialog which lookup to run. It is
                    ' cleared right after the dialog closes, so later searches are not affected.
                    pcStrSearchTemp = "Branch_Code"
                    Dim objres As DialogResult = objSearch.ShowDialog(Me)
                    pcStrSearchTemp = ""
                    If objSearch.pcSearchRetString <> "" Then
                        ' The search result holds fields separated by Chr(254), and only the first
                        ' field, the branch code, is copied into the text box.
                        Dim strArraytemp2 As String() = Split(objSearch.pcSearchRetString, Chr(254), , CompareMethod.Text)
                        ctxtBranchCode.Text = strArraytemp2(0).ToString
                    End If
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        Finally
            objSearch.Dispose()
        End Try

    End Sub



End Class
