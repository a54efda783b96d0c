' Runs the Norkom-related exports (FATCA, Norkom_Fircosoft, CRS, Norkom_DQ) from one form. The
' user picks an option, a date range or the whole-data flag, and for two options a batch number.
' cmdExport_Click validates through fv_fmandinput_Pass, passes " Name=value" parameter strings to
' fv_Repcall, asks for a destination in the main window's shared save dialog, and copies files
' named after the option from v_lrptpath to that folder. Load must run first because it sets
' v_lrptpath. When Debug is 0, FormClosing refuses to close unless frmexit or cmdExit_Click has
' set m_result.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.XtraBars.Alerter
Imports System.IO
Imports System.Threading
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Public Class frmutiExportNorkom
    Dim _lToolBar As LDToolBar
    Dim _datatableReport As System.Data.DataTable
    ''' <summary>
    ''' Close gate read by FormClosing; only frmexit and cmdExit_Click set it to True, after the
    ''' user confirms.
    ''' </summary>
    Dim m_result As Boolean
    Dim _lCommFuns As New LDcommonFunctions
    Dim objconnect As New LDconnection
    Dim Sellrate As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim m_thread As Thread
    Dim v_lFileStructPath As String = ""
    Dim v_lFileName As String = ""
    Dim v_lDBNm As String
    Dim v_lInstName As String
    ''' <summary>
    ''' Source folder for the export files, built once in Load; cmdExport_Click appends file names
    ''' to it directly, with no separator of its own.
    ''' </summary>
    Dim v_lrptpath As String = ""
    Dim v_ldatestamp As String = ""
    Dim _lDS As System.Data.DataSet
    Dim v_func_call As String = ""
    Dim _dtupload As New System.Data.DataSet
    Dim w_uploadname As String = ""
    Dim v_iC As Integer = 0
    Dim v_Ignoredrecords As Integer = 0

    ''' <summary>
    ''' Cancels every close attempt while m_result is False, including the window's own close and
    ''' Alt+F4. When compiled with Debug other than 0 the cancel line is excluded, so the form
    ''' closes freely.
    ''' </summary>
    Private Sub frmutiExportNorkom_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            If m_result = False Then
#If Debug = 0 Then
                e.Cancel = True
#End If
            End If

        Catch ex As Exception
            Call msubRecordError(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Load sets KeyPreview, so Escape reaches this handler even while a child control has focus.
    ''' Answering Yes does not close the form; it resets the selection inputs to the date-range mode
    ''' and leaves m_result unchanged.
    ''' </summary>
    Private Sub frmutiExportNorkom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
#If Debug = 0 Then
                If XtraMessageBox.Show("Do you want to close?", "Norkom Export" + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Me.chkEditEntireDt.Enabled = True
                    ' Unchecking raises chkEditEntireDt_CheckedChanged when the state actually
                    ' changes, and that handler also enables the pickers and sets them to today.
                    Me.chkEditEntireDt.Checked = False
                    ' Keeps the modified-data box in step with the rule in
                    ' cmbOption_EditValueChanged: checked only for the two batch-based options.
                    chkmodifieddata.Checked = (Me.cmbOption.Text.Trim = "Norkom_Fircosoft" Or Me.cmbOption.Text.Trim = "Norkom_DQ")
                    Me.ddpStartDate.DateTime = Date.Today
                    Me.ddpEndDate.DateTime = Date.Today
                    Me.ddpStartDate.Enabled = True
                    Me.ddpEndDate.Enabled = True
                End If
#End If
            End If
        Catch ex As Exception
            Call msubRecordError(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Prepares the form and the report path before any export can run; errors are logged through
    ''' msubRecordError, and the form stays open.
    ''' </summary>
    Private Sub frmutiExportNorkom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim _sArrlist As New ArrayList
            Dim _lDTstatic As New DataTable
            Dim cssindices As String = ""
            Dim _lStr As String = ""
            ' --Disable Close Button
            _lCommFuns.LD_DisableCloseButton(Me.Handle)
            Me.AutoSize = False
            Me.KeyPreview = True
            Me.Top = 0
            Me.Left = 0
            Me.MaximizeBox = False

            ' A blank strreportpath or "S" means the files sit directly in strSpath, which then
            ' has to end with a separator. Otherwise the subfolder is appended with slashes, e.g.
            ' strSpath "C:/Rpt/" and strreportpath "Norkom" give "C:/Rpt/Norkom/".
            If strreportpath.Trim() = "" Or strreportpath = "S" Then
                v_lrptpath = Trim(strSpath)
            Else
                v_lrptpath = Trim(strSpath).TrimEnd("/"c) + "/" + strreportpath.Trim() + "/"
            End If

            ddpStartDate.DateTime = Date.Today
            ddpEndDate.DateTime = Date.Today
            ' Set after the dates, so when this changes the state, CheckedChanged disables and
            ' blanks the pickers just set to today, and the form opens in whole-data mode.
            chkEditEntireDt.Checked = True
            ' Stays disabled until cmbOption_EditValueChanged selects a batch-based option.
            ntxtbatchno.Enabled = False

        Catch ex As Exception
            Call msubRecordError(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Public close path matching cmdExit_Click. It sets m_result first so FormClosing lets Close
    ''' through, and it re-enables the main window's menu entry.
    ''' </summary>
    Public Sub frmexit()
        Try
            If XtraMessageBox.Show("Do you want to close Utility - Norkom Export form? ", "Utility - Norkom Export" + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                m_result = True
                frmWipeMainWindow.mnuExpUtiNorkom.Enabled = True
                Me.Close()
            End If

        Catch ex As Exception
            Call msubRecordError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Switches between date-range mode and whole-data mode. In whole-data mode the picker Text is
    ''' blank, so the StDt/EndDt-style parameters built in cmdExport_Click are sent as empty values.
    ''' </summary>
    Private Sub chkEditEntireDt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEditEntireDt.CheckedChanged

        If chkEditEntireDt.Checked = False Then
            ddpStartDate.Enabled = True
            ddpEndDate.Enabled = True
            ddpStartDate.DateTime = Date.Today
            ddpEndDate.DateTime = Date.Today
        Else
            ddpStartDate.Enabled = False
            ddpEndDate.Enabled = False
            ddpStartDate.Text = ""
            ddpEndDate.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Checks the rules in order and stops at the first failure with a message box. The rules are:
    ''' an option must be chosen; the two batch-based options need a batch number; in date-range
    ''' mode the start date must be present and not after today, the end date present, and start not
    ''' after end. If an exception is caught, the function ends without Return and yields False, so
    ''' the export stops.
    ''' </summary>
    Private Function fv_fmandinput_Pass() As Boolean
        Try

            If Me.cmbOption.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Select an option to Export", "Norkom Export" + Me.Text, MessageBoxButtons.OK)
                Return False
            ElseIf Me.cmbOption.Text.Trim = "Norkom_Fircosoft" Or Me.cmbOption.Text.Trim = "Norkom_DQ" Then
                If Me.ntxtbatchno.Text.Trim = "" Then
                    XtraMessageBox.Show("Please Enter the Batch Number", "Norkom Export" + Me.Text, MessageBoxButtons.OK)
                    Return False
                End If
            End If

            If chkEditEntireDt.Checked = False Then
                ' OrElse keeps the date comparison from running on a blank start date.
                If ddpStartDate.Text.Trim.Equals(String.Empty) OrElse (ddpStartDate.Text > DateValue(Now())) Then
                    XtraMessageBox.Show("Invalid From Date", "Norkom Export" + Me.Text, MessageBoxButtons.OK)
                    Return False
                ElseIf ddpEndDate.Text.Trim.Equals(String.Empty) Then
                    XtraMessageBox.Show("Input To Date", "Norkom Export" + Me.Text, MessageBoxButtons.OK)
                    Return False
                ElseIf String.IsNullOrEmpty(ddpStartDate.Text) = False And String.IsNullOrEmpty(ddpEndDate.Text) = False And ddpStartDate.DateTime > ddpEndDate.DateTime Then
                    XtraMessageBox.Show("From Date Should Be less Than or Equal to To Date", "Norkom Export" + Me.Text, MessageBoxButtons.OK)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Call msubRecordError(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Disables the pickers again when focus leaves the checkbox in the checked state; unchecked
    ''' leaves them as they are.
    ''' </summary>
    Private Sub chkEditEntireDt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkEditEntireDt.Validating
        Try
            If chkEditEntireDt.CheckState = CheckState.Checked Then
                ddpStartDate.Enabled = False
                ddpEndDate.Enabled = False
            End If

        Catch ex As Exception
            Call msubRecordError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Whole export flow: validate, look up a setting, confirm, then per option run the reports,
    ''' pick a destination and copy. Any exception, including one from a copy, is logged, and the
    ''' remaining steps of that option are skipped.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Try
            If fv_fmandinput_Pass() = False Then
                Exit Sub
            End If

            Dim _lFileName As String = String.Empty
            Dim _lFileName1 As String = String.Empty
            Dim _lFileName2 As String = String.Empty
            Dim _lFileName3 As String = String.Empty
            Dim _dstrCopyFile As String = String.Empty
            Dim _lTempFileName As String = ""
            Dim _lExpFileName As String = ""
            Dim _srccpyfile As String = ""
            Dim _dstCopyFile As String = ""
            Dim _lclval As String = ""

            Dim _lArr As New ArrayList
            Dim _lAL As New ArrayList

            Dim _lParaVal As String = String.Empty
            Dim _lstrg As String = ""
            ' Reads LKCL_VALUE for code 13042 through clsValidate.GetRecord, column 0; the value
            ' becomes Desc_instnm for every option except FATCA.
            _lstrg += "SELECT LKCL_VALUE FROM LKCL_MASTER WHERE LKCL_CODE = '13042'"
            Dim _lValidate As New clsValidate
            _lclval = _lValidate.GetRecord(_lstrg, 0)

            Dim _lSafeFileName As Object
            Dim _lMsg As String
            Dim _lStr As String

            ' Answering No ends the handler without running any report.
            If XtraMessageBox.Show("Do you want to Export to Excel?", "Norkom Export" + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                ' Option Compare Text makes these matches case-insensitive; text that matches no
                ' case runs nothing.
                Select Case Me.cmbOption.Text.Trim
                    Case "FATCA"
                        ' FATCA names its file with the previous day's date as yyyyMMdd, while the
                        ' other dated options use today.
                        _lFileName = "ACK_PA_FATCA_" + Now.Date.AddDays(-1).ToString("yyyyMMdd") + ".csv"
                        With _lArr
                            ' FATCA passes the pickers' DateTime formatted as a dd-MMM-yyyy
                            ' midnight string rather than their Text, unlike the other options.
                            .Add(" ToDt=" + Me.ddpEndDate.DateTime.ToString("dd-MMM-yyyy 00:00:00"))
                            .Add(" FDt= " + Me.ddpStartDate.DateTime.ToString("dd-MMM-yyyy 00:00:00"))
                            .Add(" Desc_path=" + strExportPath)
                        End With
                        _lStr = fv_Repcall("FATCA_NorkomExp.rpt", _lArr, strConUser, strConDB, strConServer(0), 1)

                        ' Uses the dialog owned by the main window; CheckFileExists False allows a
                        ' new name, and cancelling exits before any copy.
                        With frmWipeMainWindow.Cmdlg
                            .Title = Me.cmbOption.Text.Trim + " - Save Export File"
                            .InitialDirectory = strExportPath
                            .FileName = _lFileName
                            .CheckFileExists = False
                            .CheckPathExists = True
                            If .ShowDialog() <> DialogResult.OK Then Exit Sub
                        End With
                        If frmWipeMainWindow.Cmdlg.FileName = "" Then Exit Sub
                        _lSafeFileName = frmWipeMainWindow.Cmdlg.SafeFileName
                        _srccpyfile = v_lrptpath + _lFileName
                        _dstCopyFile = frmWipeMainWindow.Cmdlg.FileName
                        ' _lSafeFileName is an Object, so this comparison is late-bound.
                        If _lSafeFileName = "" Then Exit Sub
                        ' Skips the copy when source and destination are the same path apart from
                        ' letter case, so a file is never copied onto itself.
                        If UCase(_srccpyfile) <> UCase(_dstCopyFile) Then fun_FileCopy(_srccpyfile, _dstCopyFile)
                        _lMsg = "Export File Paths " + _srccpyfile + " ~ " + _dstCopyFile
                        XtraMessageBox.Show(Me, _lMsg, "Norkom Export" + Me.Text)

                    Case "Norkom_Fircosoft"
                        ' The batch number is left-padded to two digits: "7" becomes "_07", and
                        ' "12" or "123" stay as typed. The four names differ only in the WLFile,
                        ' WLFile2, WLFile3 and WLFile4 stem.
                        _lFileName = "ACK_PA_VUN_WLFile_" + Now.ToString("yyyyMMdd") + "_" + Me.ntxtbatchno.Text.Trim.PadLeft(2, "0"c) + ".txt"
                        _lFileName1 = "ACK_PA_VUN_WLFile2_" + Now.ToString("yyyyMMdd") + "_" + Me.ntxtbatchno.Text.Trim.PadLeft(2, "0"c) + ".txt"
                        _lFileName2 = "ACK_PA_VUN_WLFile3_" + Now.ToString("yyyyMMdd") + "_" + Me.ntxtbatchno.Text.Trim.PadLeft(2, "0"c) + ".txt"
                        _lFileName3 = "ACK_PA_VUN_WLFile4_" + Now.ToString("yyyyMMdd") + "_" + Me.ntxtbatchno.Text.Trim.PadLeft(2, "0"c) + ".txt"

                        With _lArr
                            .Add(" Desc_instnm=" + _lclval)
                            ' Substring(0, 4) needs strBranchCode to have at least four
                            ' characters; a shorter code throws, the Catch logs it, and no report
                            ' runs.
                            .Add(" Desc_lkcl=" + strBranchCode.Substring(0, 4))
                            .Add(" Desc_path=" + strExportPath)
                            .Add(" StDt=" + Me.ddpStartDate.Text)
                            .Add(" EndDt=" + Me.ddpEndDate.Text)
                            ' IIf returns Object, so & is used to append the 1 or 0 flag.
                            .Add(" Modified=" & IIf(Me.chkmodifieddata.Checked, 1, 0))
                            .Add(" User=" + strConUser)
                            .Add(" BatchNo=" + Me.ntxtbatchno.Text)
                            .Add(" Both=" & IIf(Me.nchkboth.Checked, 1, 0))
                        End With
                        _lStr = fv_Repcall("Fircosoft_Norkom_WL.rpt", _lArr, strConUser, strConDB, strConServer(0), 1)
                        ' The same list is reused for every report, so it must be cleared before
                        ' the next report's parameters are added.
                        _lArr.Clear()

                        With _lArr
                            .Add(" Desc_instnm=" + _lclval)
                            .Add(" Desc_lkcl=" + strBranchCode.Substring(0, 4))
                            .Add(" Desc_path=" + strExportPath)
                            .Add(" StDt=" + Me.ddpStartDate.Text)
                            .Add(" EndDt=" + Me.ddpEndDate.Text)
                            .Add(" Modified=" & IIf(Me.chkmodifieddata.Checked, 1, 0))
                            .Add(" User=" + strConUser)
                            .Add(" BatchNo=" + Me.ntxtbatchno.Text)
                            .Add(" Both=" & IIf(Me.nchkboth.Checked, 1, 0))
                        End With
                        _lStr = fv_Repcall("Fircosoft_Norkom_WL2.rpt", _lArr, strConUser, strConDB, strConServer(0), 1)
                        _lArr.Clear()

                        With _lArr
                            .Add(" Desc_instnm=" + _lclval)
                            .Add(" Desc_lkcl=" + strBranchCode.Substring(0, 4))
                            .Add(" Desc_path=" + strExportPath)
                            .Add(" StDt=" + Me.ddpStartDate.Text)
                            .Add(" EndDt=" + Me.ddpEndDate.Text)
                            .Add(" Modified=" & IIf(Me.chkmodifieddata.Checked, 1, 0))
                            .Add(" User=" + strConUser)
                            .Add(" BatchNo=" + Me.ntxtbatchno.Text)
                            .Add(" Both=" & IIf(Me.nchkboth.Checked, 1, 0))
                        End With
                        _lStr = fv_Repcall("Fircosoft_Norkom_WL3.rpt", _lArr, strConUser, strConDB, strConServer(0), 1)
                        _lArr.Clear()

                        ' The fourth report gets Modified and Both with empty values plus an
                        ' EntireDt flag the other three do not receive.
                        With _lArr
                            .Add(" Desc_instnm=" + _lclval)
                            .Add(" Desc_lkcl=" + strBranchCode.Substring(0, 4))
                            .Add(" Desc_path=" + strExportPath)
                            .Add(" StDt=" + Me.ddpStartDate.Text)
                            .Add(" EndDt=" + Me.ddpEndDate.Text)
                            .Add(" Modified=")
                            .Add(" User=" + strConUser)
                            .Add(" BatchNo=" + Me.ntxtbatchno.Text)
                            .Add(" Both=")
                            .Add(" EntireDt=" & IIf(Me.chkEditEntireDt.Checked, 1, 0))
                        End With
                        _lStr = fv_Repcall("Fircosoft_Norkom_WL4.rpt", _lArr, strConUser, strConDB, strConServer(0), 1)

                        ' Only the first file goes through the dialog; its folder is reused for
                        ' the other three.
                        With frmWipeMainWindow.Cmdlg
                            .Title = Me.cmbOption.Text.Trim + " - Save Export File"
                            .InitialDirectory = strExportPath
                            .FileName = _lFileName
                            .CheckFileExists = False
                            .CheckPathExists = True
                            If .ShowDialog() <> DialogResult.OK Then Exit Sub
                        End With
                        If frmWipeMainWindow.Cmdlg.FileName = "" Then Exit Sub
                        _lSafeFileName = frmWipeMainWindow.Cmdlg.SafeFileName
                        _srccpyfile = v_lrptpath + _lFileName
                        _dstCopyFile = frmWipeMainWindow.Cmdlg.FileName
                        If _lSafeFileName = "" Then Exit Sub
                        If UCase(_srccpyfile) <> UCase(_dstCopyFile) Then
                            fun_FileCopy(_srccpyfile, _dstCopyFile)
                        End If
                        _lMsg = "Export File Paths " + _srccpyfile + " ~ " + _dstCopyFile
                        XtraMessageBox.Show(Me, _lMsg, "Norkom Export" + Me.Text)

                        ' Strips the chosen file name from the full path to keep the folder with
                        ' its trailing separator, e.g. "D:\Out\WL.txt" (13 characters) minus
                        ' "WL.txt" (6) leaves "D:\Out\".
                        _dstrCopyFile = Mid(_dstCopyFile, 1, Len(_dstCopyFile) - Len(_lSafeFileName))

                        ' The second to fourth files keep their generated names even if the user
                        ' renamed the first one in the dialog.
                        _srccpyfile = v_lrptpath + _lFileName1
                        _dstCopyFile = _dstrCopyFile + _lFileName1
                        If UCase(_srccpyfile) <> UCase(_dstCopyFile) Then
                            fun_FileCopy(_srccpyfile, _dstCopyFile)
                        End If
                        _lMsg = "Export File Paths " + _srccpyfile + " ~ " + _dstCopyFile
                        XtraMessageBox.Show(Me, _lMsg, "Norkom Export" + Me.Text)

                        _srccpyfile = v_lrptpath + _lFileName2
                        _dstCopyFile = _dstrCopyFile + _lFileName2
                        If UCase(_srccpyfile) <> UCase(_dstCopyFile) Then
                            fun_FileCopy(_srccpyfile, _dstCopyFile)
                        End If
                        _lMsg = "Export File Paths " + _srccpyfile + " ~ " + _dstCopyFile
                        XtraMessageBox.Show(Me, _lMsg, "Norkom Export" + Me.Text)

                        _srccpyfile = v_lrptpath + _lFileName3
                        _dstCopyFile = _dstrCopyFile + _lFileName3
                        If UCase(_srccpyfile) <> UCase(_dstCopyFile) Then
                            fun_FileCopy(_srccpyfile, _dstCopyFile)
                        End If
                        _lMsg = "Export File Paths " + _srccpyfile + " ~ " + _dstCopyFile
                        XtraMessageBox.Show(Me, _lMsg, "Norkom Export" + Me.Text)

                    Case "CRS"
                        ' CRS uses a fixed name with no date or batch, so each run targets the
                        ' same source file.
                        _lFileName = "ACK_PA_CRS.txt"
                        With _lArr
                            .Add(" Desc_instnm=" + _lclval)
                            .Add(" Desc_path=" + strExportPath)
                            .Add(" CRSStDt=" + Me.ddpStartDate.Text)
                            .Add(" CRSEndDt=" + Me.ddpEndDate.Text)
                        End With
                        _lStr = fv_Repcall("CRS_Export.rpt", _lArr, strConUser, strConDB, strConServer(0), 1)

                        With frmWipeMainWindow.Cmdlg
                            .Title = Me.cmbOption.Text.Trim + " - Save Export File"
                            .InitialDirectory = strExportPath
                            .FileName = _lFileName
                            .CheckFileExists = False
                            .CheckPathExists = True
                            If .ShowDialog() <> DialogResult.OK Then Exit Sub
                        End With
                        If frmWipeMainWindow.Cmdlg.FileName = "" Then Exit Sub
                        _lSafeFileName = frmWipeMainWindow.Cmdlg.SafeFileName
                        _srccpyfile = v_lrptpath + _lFileName
                        _dstCopyFile = frmWipeMainWindow.Cmdlg.FileName
                        If _lSafeFileName = "" Then Exit Sub
                        If UCase(_srccpyfile) <> UCase(_dstCopyFile) Then
                            fun_FileCopy(_srccpyfile, _dstCopyFile)
                        End If
                        _lMsg = "Export File Paths " + _srccpyfile + " ~ " + _dstCopyFile
                        XtraMessageBox.Show(Me, _lMsg, "Norkom Export" + Me.Text)

                    Case "Norkom_DQ"
                        ' Unlike Norkom_Fircosoft, the batch number is not padded here: "7" gives
                        ' "_7".
                        _lFileName = "ACK_PA_VUN_DQ_" + Now.ToString("yyyyMMdd") + "_" + Me.ntxtbatchno.Text.Trim + ".txt"
                        With _lArr
                            .Add(" Desc_instnm=" + _lclval)
                            .Add(" Desc_path=" + strExportPath)
                            .Add(" StDt=" + Me.ddpStartDate.Text)
                            .Add(" EndDt=" + Me.ddpEndDate.Text)
                            .Add(" BatchNo=" + Me.ntxtbatchno.Text)
                        End With
                        _lStr = fv_Repcall("Norkom_DQ.rpt", _lArr, strConUser, strConDB, strConServer(0), 1)

                        With frmWipeMainWindow.Cmdlg
                            .Title = Me.cmbOption.Text.Trim + " - Save Export File"
                            .InitialDirectory = strExportPath
                            .FileName = _lFileName
                            .CheckFileExists = False
                            .CheckPathExists = True
                            If .ShowDialog() <> DialogResult.OK Then Exit Sub
                        End With
                        If frmWipeMainWindow.Cmdlg.FileName = "" Then Exit Sub
                        _lSafeFileName = frmWipeMainWindow.Cmdlg.SafeFileName
                        _srccpyfile = v_lrptpath + _lFileName
                        _dstCopyFile = frmWipeMainWindow.Cmdlg.FileName
                        If _lSafeFileName = "" Then Exit Sub
                        If UCase(_srccpyfile) <> UCase(_dstCopyFile) Then fun_FileCopy(_srccpyfile, _dstCopyFile)
                        _lMsg = "Export File Paths " + _srccpyfile + " ~ " + _dstCopyFile
                        XtraMessageBox.Show(Me, _lMsg, "Norkom Export" + Me.Text)
                End Select

            End If
        Catch ex As Exception
            Call msubRecordError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same confirmation and close sequence as frmexit, driven by the Exit button.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Try
            If XtraMessageBox.Show("Do you want to Close Utility - Norkom Export form?", "Utility - Norkom Export" + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                m_result = True
                frmWipeMainWindow.mnuExpUtiNorkom.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            Call msubRecordError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' For the batch-based options, enables the batch field and shows the modified-data box forced
    ''' checked and locked. For any other option, it disables the batch field and hides and clears
    ''' the box, so those reports always get the unmodified flag.
    ''' </summary>
    Private Sub cmbOption_EditValueChanged(sender As Object, e As EventArgs) Handles cmbOption.EditValueChanged
        If Me.cmbOption.Text.Trim = "Norkom_Fircosoft" Or Me.cmbOption.Text.Trim = "Norkom_DQ" Then
            Me.ntxtbatchno.Enabled = True
            Me.chkmodifieddata.Visible = True
            Me.chkmodifieddata.Checked = True
            Me.chkmodifieddata.Enabled = False

        Else
            Me.ntxtbatchno.Enabled = False
            Me.chkmodifieddata.Visible = False
            Me.chkmodifieddata.Checked = False

        End If
    End Sub

End Class
