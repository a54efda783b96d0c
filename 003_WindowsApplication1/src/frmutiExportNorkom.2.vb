' Runs one of four export stored procedures (Norkom, Taw, Closure or Suspension, picked in
' cmbOption) and then copies each file it names from the FTP host to a folder the user picks in a
' save dialog. Load builds the FTP host prefix in lcfthostname. cmdExport_Click checks the inputs
' with ValidateOnExport, reads the default firm, calls the procedure or procedures for the option
' and fetches each file with FtpDownloadExpFile. The entire-date checkbox, the option combo and
' the Escape reset decide which date, batch and modified-data controls are enabled. The form
' closes only after cmdExit_Click or frmexit sets IsExiting, because FormClosing cancels every
' other close. Option Compare Text makes every = and Select Case string test here ignore case, so
' "TAW" matches "Taw".
Option Compare Text
Imports DevExpress.XtraLayout
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports System.Threading

Public Class frmutiExportNorkom
    Private mclstoolbar As LDToolBar
    Private moLDViewGrid As DataTable
    ''' <summary>
    ''' Stays False until the user confirms exit, so FormClosing cancels any close that does not
    ''' come through cmdExit_Click or frmexit.
    ''' </summary>
    Dim IsExiting As Boolean '-----This used in Close form Events
    Dim moLdcommFunc As New LDcommonFunctions
    Dim ldconn As New LDconnection
    Dim Repchkselect As New RepositoryItemCheckEdit

    Dim lcSql1 As String = ""
    Dim mThreadExport As Thread
    Dim mcThreadMsg As String = ""
    Dim mcSourceFile As String
    Dim mcTargetFile As String
    ''' <summary>
    ''' FTP host prefix built once in Load; every remote path in cmdExport_Click is this prefix
    ''' followed by a generated file name.
    ''' </summary>
    Dim lcfthostname As String = ""
    Dim lcResult As String = ""
    Dim moThreadData As DataSet
    Dim mcThreadErrmsg As String = ""
    Dim loDataSet As New DataSet
    Dim lcTempTableName As String = ""
    Dim lnselectall As Integer = 0
    Dim selectcount As Integer = 0

    ''' <summary>
    ''' Cancelling here also blocks Alt+F4 and closes started by other code, not just the title-bar
    ''' button, until IsExiting is set.
    ''' </summary>
    Private Sub frmutiExportNorkom_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            '-----Disabling Close button on title bar region of form
            If IsExiting = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Escape puts the date, entire-date and modified-data controls back to their defaults after a
    ''' Yes. The option combo and the batch number keep their values.
    ''' </summary>
    Private Sub frmutiExportNorkom_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.Escape Then
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    chkEditEntireDt.Enabled = True
                    chkEditEntireDt.Checked = False
                    ' Gives the modified-data box the same value that cmbOption_EditValueChanged
                    ' sets: checked for Taw and Suspension, unchecked for anything else.
                    chkmodifieddata.Checked = (cmbOption.Text.Trim() = "Taw" Or cmbOption.Text.Trim() = "Suspension")
                    ddpStartDate.DateTime = Date.Today
                    ddpEndDate.DateTime = Date.Today
                    ddpStartDate.Enabled = True
                    ddpEndDate.Enabled = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmutiExportNorkom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim mC As New Collections.ArrayList
            Dim mLayout As DataTable = New DataTable


            Dim folderpath As String = ""
            Dim fileName As String = ""

            ' Greys out the window's close button. Together with the FormClosing handler, this
            ' leaves the Exit button as the only way out.
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)

            ' On form load...
            Me.AutoSize = False
            ' Without KeyPreview the Escape key would go to the focused editor, and
            ' frmutiExportNorkom_keydown would never see it.
            Me.KeyPreview = True
            Me.Top = 0
            Me.Left = 0
            Me.MaximizeBox = False
            If gcFTPportnumber.Trim() = "" Or gcFTPportnumber = "0" Then
                lcfthostname = Trim(gcHostname)
            Else
                lcfthostname = Trim(gcHostname).TrimEnd("/") & ":" & gcFTPportnumber.Trim() & "/"
            End If

            ddpStartDate.DateTime = Date.Today
            ddpEndDate.DateTime = Date.Today
            ' If this changes the box's state it raises chkEditEntireDt_CheckedChanged, which
            ' disables the date editors and blanks the dates that were just set.
            chkEditEntireDt.Checked = True
            ' The batch number stays locked until Taw or Suspension is chosen in cmbOption.
            ntxtbatchno.Enabled = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same confirm-and-close path as cmdExit_Click, callable from outside the form. It sets
    ''' IsExiting before Close so that FormClosing lets the close go through.
    ''' </summary>
    Public Sub frmexit()
        Try
            If XtraMessageBox.Show("Do You Want To Close", "ZENSATRO -" & Me.Text, Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True '-----This will be used in Form Close Event.
                frmMenu.mnuExpUtiNorkom.Enabled = True
                Me.Close()

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Unchecked means the user wants a date range, so both editors open with today's date. Checked
    ''' means no range, so the editors are locked and their text is cleared, and procedures that
    ''' take ddpStartDate.Text and ddpEndDate.Text get empty strings.
    ''' </summary>
    Private Sub chkEditEntireDt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEditEntireDt.CheckedChanged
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
    ''' Returns True only when every check passes, and shows a message for the first check that
    ''' fails. If an exception occurs, CatchOperations handles it and the function returns the
    ''' Boolean default False, so the export does not run.
    ''' </summary>
    Private Function ValidateOnExport() As Boolean
        Try
            If cmbOption.Text.ToString.Trim() = "" Then
                XtraMessageBox.Show("No Firm Selected", "ZENSATRO - " & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                Return False
            End If
            ' Taw and Suspension need the batch number, because it becomes part of their file
            ' names.
            If cmbOption.Text.Trim() = "Taw" Or cmbOption.Text.Trim() = "Suspension" Then
                If ntxtbatchno.Text.Trim() = "" Then
                    XtraMessageBox.Show("Please enter Batch No", "ZENSATRO - " & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                    Return False
                End If
            End If
            ' The date checks run only when a range is asked for. With the entire-date box
            ' checked, blank dates are accepted.
            If Not chkEditEntireDt.Checked Then
                ' The start date may not be later than today, and CDate throws on text that is not
                ' a date. The end date is checked only for being blank and against the start date.
                If ddpStartDate.Text.Trim.Equals(String.Empty) OrElse CDate(ddpStartDate.Text) > DateValue(Now) Then
                    XtraMessageBox.Show("Select Start Date ", "ZENSATRO - " & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                    Return False
                End If
                If ddpEndDate.Text.Trim.Equals(String.Empty) Then
                    XtraMessageBox.Show("Select End Date ", "ZENSATRO - " & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                    Return False
                End If
                If Not String.IsNullOrEmpty(ddpStartDate.Text) And Not String.IsNullOrEmpty(ddpEndDate.Text) And ddpStartDate.DateTime > ddpEndDate.DateTime Then
                    XtraMessageBox.Show("From Date cannot be greater than To Date", "ZENSATRO - " & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Locks the date editors again when focus leaves a checked entire-date box, so they stay
    ''' locked even if they were enabled elsewhere.
    ''' </summary>
    Private Sub chkEditEntireDt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkEditEntireDt.Validating

        Try
            If chkEditEntireDt.CheckState = CheckState.Checked Then
                ddpStartDate.Enabled = False
                ddpEndDate.Enabled = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Validation and the Yes confirmation both come before any procedure call. Inside each case
    ''' the procedure runs first, and only then does the save dialog appear. Cancelling the dialog
    ''' therefore stops the download but does not undo the procedure call.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Try
            If Not ValidateOnExport() Then Exit Sub
            Dim lcNorkomfile As String = String.Empty
            Dim lcTawfile As String = String.Empty
            Dim lcCdpfile As String = String.Empty
            Dim lcCLTfile As String = String.Empty
            Dim lcMLCfile As String = String.Empty
            Dim lcFilepath As String = ""
            Dim lclocalmessage As String = ""
            Dim lclocalvariable As String = ""
            Dim lcftphostname As String = ""
            Dim lcfilename As String = ""
            Dim lcftppath As String = ""
            Dim lcftplocalpath As String = ""
            Dim lcImage As String = ""
            Dim filenamearr As String()
            Dim lcSubfolder As String
            Dim mC As New Collections.ArrayList
            Dim lcSql As String = ""
            Dim clsval As New clsValidate
            Dim lcFirmNumber As String = ""
            Dim mCIn As New Collections.ArrayList
            Dim lcFirmnumber1 As String = ""
            Dim lccurfilename As String = ""
            Dim lcprevfilename As String = ""

            Dim lcresult1 As String = ""

            Dim lcFiletype As String = ""
            ' The default firm number is read before the confirmation prompt. Taw, Closure and
            ' Suspension pass it on, but Norkom does not use it.
            lcSql += "Select cdefaultfirm from tblparameter "
            lcFirmNumber = clsval.GetRecord(lcSql)
            If XtraMessageBox.Show("Do You Want To Export", "ZENSATRO - " & Me.Text, Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Select Case cmbOption.Text.Trim()
                    Case "Norkom"
                        ' The Norkom file is named after the day before today in yyyyMMdd form,
                        ' not after the chosen date range.
                        lcNorkomfile = "IN_SCSI_CUSTOMER_GNS_" & Now.Date.AddDays(-1).ToString("yyyyMMdd") & ".dat"
                        With mC
                            ' Each parameter is one string of segments joined by ¥, with the value
                            ' last. Norkom formats its dates as dd-MMM-yyyy, while the other cases
                            ' pass the editors' raw text.
                            .Add("idstartdate¥I¥D¥" & ddpStartDate.DateTime.ToString("dd-MMM-yyyy"))
                            .Add("idEnddate¥I¥D¥" & ddpEndDate.DateTime.ToString("dd-MMM-yyyy"))
                            .Add("icFiledirectory¥I¥C¥" & gcOutputfolder)
                        End With
                        lcresult1 = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_CCMNORKOMEXPDATA", mC, gcUserId, gcUserPass, gcDataString(0), 1)

                        With frmMenu.Cmdlg
                            .Title = cmbOption.Text.Trim() & " File Export"
                            .InitialDirectory = gcOutputfolder
                            .FileName = lcNorkomfile
                            .CheckFileExists = False
                            .CheckPathExists = True
                            ' A cancelled dialog leaves the sub before anything is downloaded.
                            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                        End With
                        If frmMenu.Cmdlg.FileName = "" Then
                            Exit Sub
                        End If
                        ' The remote path always uses the generated name, while the local path
                        ' uses whatever name the user typed. A renamed file is still fetched from
                        ' the generated name on the FTP host.
                        lcfilename = frmMenu.Cmdlg.SafeFileName
                        lcftppath = lcfthostname & lcNorkomfile
                        lcftplocalpath = frmMenu.Cmdlg.FileName

                        If lcfilename = "" Then
                            Exit Sub
                        End If

                        ' The download is skipped when the remote and local paths are the same
                        ' text, ignoring case. The message below is shown either way.
                        If UCase(lcftppath) <> UCase(lcftplocalpath) Then
                            FtpDownloadExpFile(lcftppath, lcftplocalpath)
                        End If
                        lclocalmessage = "File " & lcftppath & " Saved in " & lcftplocalpath

                        XtraMessageBox.Show(Me, lclocalmessage, "ZENSATRO - " & Me.Text)

                        Exit Sub
                    Case "Taw"


                        ' The batch number is left-padded with zeros to two characters: "7" gives
                        ' "_07", and "123" stays "_123". All four Taw names share the same date
                        ' and batch part.
                        lcTawfile = "CBM" & Now.ToString("yyyyMMdd") & "_" & Me.ntxtbatchno.Text.Trim().PadLeft(2, "0"c) & ".Dat"
                        lcCdpfile = "CDP" & Now.ToString("yyyyMMdd") & "_" & Me.ntxtbatchno.Text.Trim().PadLeft(2, "0"c) & ".Dat"
                        lcCLTfile = "Clt" & Now.ToString("yyyyMMdd") & "_" & Me.ntxtbatchno.Text.Trim().PadLeft(2, "0"c) & ".Dat"
                        lcMLCfile = "MLC" & Now.ToString("yyyyMMdd") & "_" & Me.ntxtbatchno.Text.Trim().PadLeft(2, "0"c) & ".Dat"

                        With mC
                            .Add("icFirmnumber¥I¥C¥" & lcFirmNumber)
                            ' Only the first four characters of gcFinancialyear are passed. A
                            ' value shorter than four characters throws here, and CatchOperations
                            ' handles it before any Taw procedure runs.
                            .Add("icFinancialyear¥I¥C¥" & gcFinancialyear.Substring(0, 4))
                            .Add("icFiledirectory¥I¥C¥" & gcOutputfolder)
                            .Add("icStartdate¥I¥C¥" & ddpStartDate.Text)
                            .Add("icEnddate¥I¥C¥" & ddpEndDate.Text)
                            ' cmbOption_EditValueChanged checks and locks this box for Taw, and
                            ' the Escape reset keeps it checked, so this is 1.
                            .Add("inModified¥I¥C¥" & IIf(chkmodifieddata.Checked, 1, 0))
                            .Add("icLoginName¥I¥C¥" & gcUserId)
                            .Add("lcBatchNo¥I¥C¥" & ntxtbatchno.Text)
                            .Add("inBoth¥I¥C¥" & IIf(nchkboth.Checked, 1, 0))
                        End With
                        ' The four Taw procedures run one after another, each with its own
                        ' parameter list, and mC is cleared between calls so entries from one call
                        ' do not carry into the next.
                        lcresult1 = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_TAWCBMFILEGEN", mC, gcUserId, gcUserPass, gcDataString(0), 1)
                        mC.Clear()

                        With mC
                            .Add("icFirmnumber¥I¥C¥" & lcFirmNumber)
                            .Add("icFinancialyear¥I¥C¥" & gcFinancialyear.Substring(0, 4))
                            .Add("icFiledirectory¥I¥C¥" & gcOutputfolder)
                            .Add("icStartdate¥I¥C¥" & ddpStartDate.Text)
                            .Add("icEnddate¥I¥C¥" & ddpEndDate.Text)
                            .Add("inModified¥I¥C¥" & IIf(chkmodifieddata.Checked, 1, 0))
                            .Add("icLoginName¥I¥C¥" & gcUserId)
                            .Add("lcBatchNo¥I¥C¥" & ntxtbatchno.Text)
                            .Add("inBoth¥I¥C¥" & IIf(nchkboth.Checked, 1, 0))
                        End With
                        lcresult1 = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_TAWCDPFILEGEN", mC, gcUserId, gcUserPass, gcDataString(0), 1)
                        mC.Clear()
                        With mC
                            .Add("icFirmnumber¥I¥C¥" & lcFirmNumber)
                            .Add("icFinancialyear¥I¥C¥" & gcFinancialyear.Substring(0, 4))
                            .Add("icFiledirectory¥I¥C¥" & gcOutputfolder)
                            .Add("icStartdate¥I¥C¥" & ddpStartDate.Text)
                            .Add("icEnddate¥I¥C¥" & ddpEndDate.Text)
                            .Add("inModified¥I¥C¥" & IIf(chkmodifieddata.Checked, 1, 0))
                            .Add("icLoginName¥I¥C¥" & gcUserId)
                            .Add("lcBatchNo¥I¥C¥" & ntxtbatchno.Text)
                            .Add("inBoth¥I¥C¥" & IIf(nchkboth.Checked, 1, 0))
                        End With
                        lcresult1 = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_TAWCLTFILEGEN", mC, gcUserId, gcUserPass, gcDataString(0), 1)

                        mC.Clear()
                        With mC
                            .Add("icFirmnumber¥I¥C¥" & lcFirmNumber)
                            .Add("icFinancialyear¥I¥C¥" & gcFinancialyear.Substring(0, 4))
                            .Add("icFiledirectory¥I¥C¥" & gcOutputfolder)
                            .Add("icStartdate¥I¥C¥" & ddpStartDate.Text)
                            .Add("icEnddate¥I¥C¥" & ddpEndDate.Text)
                            ' The MLC call passes inModified and inBoth with empty values. It adds
                            ' inentiredate, with N in place of C, set to 1 when the entire-date
                            ' box is checked.
                            .Add("inModified¥I¥C¥")
                            .Add("icLoginName¥I¥C¥" & gcUserId)
                            .Add("lcBatchNo¥I¥C¥" & ntxtbatchno.Text)
                            .Add("inBoth¥I¥C¥")
                            .Add("inentiredate¥I¥N¥" & IIf(chkEditEntireDt.Checked, 1, 0))
                        End With
                        lcresult1 = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_TAWMLCFILEGEN", mC, gcUserId, gcUserPass, gcDataString(0), 1)

                        ' Only one save dialog is shown for Taw, with the CBM name as the default.
                        ' The other three files follow into the same folder.
                        With frmMenu.Cmdlg
                            .Title = cmbOption.Text.Trim() & " File Export"
                            .InitialDirectory = gcOutputfolder
                            .FileName = lcTawfile
                            .CheckFileExists = False
                            .CheckPathExists = True
                            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                        End With
                        If frmMenu.Cmdlg.FileName = "" Then
                            Exit Sub
                        End If
                        lcfilename = frmMenu.Cmdlg.SafeFileName
                        lcftppath = lcfthostname & lcTawfile
                        lcftplocalpath = frmMenu.Cmdlg.FileName

                        If lcfilename = "" Then
                            Exit Sub
                        End If

                        If UCase(lcftppath) <> UCase(lcftplocalpath) Then
                            FtpDownloadExpFile(lcftppath, lcftplocalpath)
                        End If
                        lclocalmessage = "File " & lcftppath & " Saved in " & lcftplocalpath

                        XtraMessageBox.Show(Me, lclocalmessage, "ZENSATRO - " & Me.Text)
                        ' Cuts the chosen file name off the chosen path to get the folder. For
                        ' example, "C:\Out\CBM..._07.Dat" gives "C:\Out\", and the CDP, Clt and
                        ' MLC files are saved there under their generated names.
                        lcFilepath = Mid(lcftplocalpath, 1, Len(lcftplocalpath) - Len(lcfilename))

                        lcftppath = lcfthostname & lcCdpfile
                        lcftplocalpath = lcFilepath & lcCdpfile

                        ' Each of the other three Taw files goes through the same equality check
                        ' and gets its own message box, so a Taw export shows four confirmations.
                        If UCase(lcftppath) <> UCase(lcftplocalpath) Then
                            FtpDownloadExpFile(lcftppath, lcftplocalpath)
                        End If
                        lclocalmessage = "File " & lcftppath & " Saved in " & lcftplocalpath

                        XtraMessageBox.Show(Me, lclocalmessage, "ZENSATRO - " & Me.Text)

                        lcftppath = lcfthostname & lcCLTfile
                        lcftplocalpath = lcFilepath & lcCLTfile

                        If UCase(lcftppath) <> UCase(lcftplocalpath) Then
                            FtpDownloadExpFile(lcftppath, lcftplocalpath)
                        End If
                        lclocalmessage = "File " & lcftppath & " Saved in " & lcftplocalpath

                        XtraMessageBox.Show(Me, lclocalmessage, "ZENSATRO - " & Me.Text)

                        lcftppath = lcfthostname & lcMLCfile
                        lcftplocalpath = lcFilepath & lcMLCfile

                        If UCase(lcftppath) <> UCase(lcftplocalpath) Then
                            FtpDownloadExpFile(lcftppath, lcftplocalpath)
                        End If
                        lclocalmessage = "File " & lcftppath & " Saved in " & lcftplocalpath
                        XtraMessageBox.Show(Me, lclocalmessage, "ZENSATRO - " & Me.Text)

                        Exit Sub
                    Case "Closure"
                        ' The Closure file name is fixed and has no date or batch part, so each
                        ' export offers the same default name in the dialog.
                        lcNorkomfile = "AccountClosure.csv"

                        With mC
                            .Add("icFirmnumber¥I¥C¥" & lcFirmNumber)
                            .Add("icFiledirectory¥I¥C¥" & gcOutputfolder)
                            ' Closure sends the dates as icFromDate and IcToDate rather than the
                            ' icStartdate and icEnddate names used by Taw and Suspension.
                            .Add("icFromDate¥I¥C¥" & ddpStartDate.Text)
                            .Add("IcToDate¥I¥C¥" & ddpEndDate.Text)
                        End With
                        lcresult1 = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_ACCCLOSUREFILE", mC, gcUserId, gcUserPass, gcDataString(0), 1)

                        With frmMenu.Cmdlg
                            .Title = cmbOption.Text.Trim() & " File Export"
                            .InitialDirectory = gcOutputfolder
                            .FileName = lcNorkomfile
                            .CheckFileExists = False
                            .CheckPathExists = True
                            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                        End With
                        If frmMenu.Cmdlg.FileName = "" Then
                            Exit Sub
                        End If
                        lcfilename = frmMenu.Cmdlg.SafeFileName
                        lcftppath = lcfthostname & lcNorkomfile
                        lcftplocalpath = frmMenu.Cmdlg.FileName

                        If lcfilename = "" Then
                            Exit Sub
                        End If

                        If UCase(lcftppath) <> UCase(lcftplocalpath) Then
                            FtpDownloadExpFile(lcftppath, lcftplocalpath)
                        End If
                        lclocalmessage = "File " & lcftppath & " Saved in " & lcftplocalpath

                        XtraMessageBox.Show(Me, lclocalmessage, "ZENSATRO - " & Me.Text)
                        Exit Sub
                    Case "Suspension"

                        ' Unlike Taw, the Suspension batch number is not padded: batch "7" gives
                        ' "..._7.Dat".
                        lcNorkomfile = "CSS" & Now.ToString("yyyyMMdd") & "_" & Me.ntxtbatchno.Text.Trim() & ".Dat"

                        With mC
                            .Add("icFirmnumber¥I¥C¥" & lcFirmNumber)
                            .Add("icFiledirectory¥I¥C¥" & gcOutputfolder)
                            .Add("icStartdate¥I¥C¥" & ddpStartDate.Text)
                            .Add("icEnddate¥I¥C¥" & ddpEndDate.Text)
                            .Add("lcBatchNo¥I¥C¥" & ntxtbatchno.Text)
                        End With

                        lcresult1 = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_CLIENTSUSPENSION", mC, gcUserId, gcUserPass, gcDataString(0), 1)

                        With frmMenu.Cmdlg
                            .Title = cmbOption.Text.Trim() & " File Export"
                            .InitialDirectory = gcOutputfolder
                            .FileName = lcNorkomfile
                            .CheckFileExists = False
                            .CheckPathExists = True
                            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                        End With

                        If frmMenu.Cmdlg.FileName = "" Then
                            Exit Sub
                        End If

                        lcfilename = frmMenu.Cmdlg.SafeFileName
                        lcftppath = lcfthostname & lcNorkomfile
                        lcftplocalpath = frmMenu.Cmdlg.FileName

                        If lcfilename = "" Then
                            Exit Sub
                        End If

                        If UCase(lcftppath) <> UCase(lcftplocalpath) Then
                            FtpDownloadExpFile(lcftppath, lcftplocalpath)
                        End If

                        lclocalmessage = "File " & lcftppath & " Saved in " & lcftplocalpath
                        XtraMessageBox.Show(Me, lclocalmessage, "ZENSATRO - " & Me.Text)

                        Exit Sub
                    ' Any other option text returns quietly after the confirmation, without
                    ' running a procedure or showing a message.
                    Case Else
                        Exit Sub
                End Select

            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' IsExiting is set before Close so that FormClosing lets the close through, and the menu entry
    ''' is enabled again.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True '-----This will be used in Form Close Event.
                frmMenu.mnuExpUtiNorkom.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Taw and Suspension unlock the batch number and show the modified-data box, checked and
    ''' locked. Every other option locks the batch number and hides and unchecks the box, but leaves
    ''' the box's Enabled state as it was.
    ''' </summary>
    Private Sub cmbOption_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOption.EditValueChanged
        If cmbOption.Text.Trim() = "Taw" Or cmbOption.Text.Trim() = "Suspension" Then
            ntxtbatchno.Enabled = True
            chkmodifieddata.Visible = True
            chkmodifieddata.Checked = True
            chkmodifieddata.Enabled = False
        Else
            ntxtbatchno.Enabled = False
            chkmodifieddata.Visible = False
            chkmodifieddata.Checked = False

        End If
    End Sub
End Class
