' Exports the grid rows whose flag column equals 1. Two fields of each flagged row go to a
' time-stamped text file under GF.MYDOCUMENT, which is then passed to GF.ExportGridToExcel. After
' a Yes confirmation, a database command runs through CmnProc.ExecuteDataSetByCmd with parameters
' taken from the form's selectors. When the returned message starts with a given prefix, its text
' is shown and a file name is cut from it, and a dialog on frmMDI picks where GF.CopyExportedFile
' puts the file. Option Compare Text makes the = and InStr comparisons in this file
' case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Reflection
Imports System.Text
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebuilt from two literals on every run and placed as the only entry of the output-parameter
    ''' list.
    ''' </summary>
    Private outParamQuery As String
    ''' <summary>
    ''' Used only as the folder prefix when PathName is built from the file name found in the
    ''' returned message.
    ''' </summary>
    Private exportPath As String
    ''' <summary>
    ''' Receives the message text from ExecuteDataSetByCmd; its first two characters decide whether
    ''' the save dialog is offered.
    ''' </summary>
    Private spErrMsg As String
    ''' <summary>
    ''' Holds the DataSet from the command; a Nothing result ends the run with a message.
    ''' </summary>
    Private ds As System.Data.DataSet
    ''' <summary>
    ''' Number of flagged rows found in the first pass; it is zeroed again after a declined
    ''' confirmation and after a finished command run.
    ''' </summary>
    Private cnt As Integer

#Region "test"
    Sub frmexportXMLREPORT()
        Dim fs As StreamWriter = Nothing
        Try

            ' The output name is a prefix, the current time in a fixed format and a suffix, so the
            ' name changes with the clock at whatever precision that format gives.
            Dim p_file As String = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4639738)

            Dim reportdate As Date = Now
            Dim newVal As String = reportdate.ToString(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3699805))
            Dim vfformatfilnam As String = p_file + newVal + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1263243)

            Dim filenameToWrite As String = vfformatfilnam

            ' Starts as the generated name and is later replaced by the file name the user picks
            ' in the dialog.
            Dim FileName As Object = filenameToWrite
            Dim Filter As String = ""
            Dim isExport As Boolean = False
            Dim selectedPath As String = String.Empty

            Dim outQuery As String = ""

            Dim ar_talenparam As New ArrayList
            Dim ar_talenoutparam As New ArrayList

            Dim sbuff As String = String.Empty

            ' The file is opened for overwrite (append is False) before any check runs, so an
            ' early Exit Sub still leaves it created; the Finally block closes it on those paths.
            fs = New StreamWriter(GF.MYDOCUMENT + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(63866) + filenameToWrite, False, Encoding.Default)

            ' Committing the open editor makes a checkbox that is still being edited count when
            ' the flag cells are read below.
            grvwFatcaExport.CloseEditor()

            Dim validate As Boolean = grvwFatcaExport.ValidateEditor()
            ' Clearing column filters makes RowCount and the row loops cover every row, not just
            ' the rows a filter left visible.
            If grvwFatcaExport.FilteredColumnsCount > 0 Then
                grvwFatcaExport.ClearColumnsFilter()
            End If
            ' The export needs either a value in lefirm or chkpoagurdian checked; otherwise the
            ' run stops before any row is read.
            If lefirm.EditValue = "" And chkpoagurdian.Checked = False Then
                Dim mResult As DialogResult = XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4639686), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            ElseIf grvwFatcaExport.RowCount = 0 Then
                Dim mResult As DialogResult = XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2824687), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            cnt = 0
            With grvwFatcaExport
                Dim curRow As Integer = grvwFatcaExport.FocusedRowHandle
                For lxi As Integer = 0 To grvwFatcaExport.RowCount - 1
                    ' Rows are counted only when chkselectall is fully checked or unchecked; in
                    ' the indeterminate state nothing is counted, cnt stays 0 and the run stops at
                    ' the zero check below.
                    If chkselectall.CheckState = CheckState.Checked Or chkselectall.CheckState = CheckState.Unchecked Then
                        ' A flag cell equal to 1 marks a row for export. chkselectedclient is
                        ' turned on at the first such row. It is turned off only while no flagged
                        ' row has been seen, so it ends checked exactly when cnt is above zero.
                        If grvwFatcaExport.GetRowCellValue(lxi, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213572)) = 1 Then
                            chkselectedclient.Checked = True
                            ' cnt is a field. It is reset before this loop, so each run
                            ' counts afresh.
                            cnt = cnt + 1
                        Else
                            If cnt = 0 Then
                                chkselectedclient.Checked = False
                            End If
                            Continue For
                        End If

                    End If

                Next
            End With
            ' Shows the flagged-row count before the zero check, so the label reads 0 when the run
            ' stops there.
            lblcount.Text = cnt
            If cnt = 0 Then
                XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2824687), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            With grvwFatcaExport
                Dim curRow As Integer = grvwFatcaExport.FocusedRowHandle
                For lxi As Integer = 0 To .RowCount - 1
                    ' Second pass over the same rows: each flagged row becomes one line made of
                    ' two column values, each followed by the same delimiter literal.
                    If grvwFatcaExport.GetRowCellValue(lxi, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213572)) = 1 Then
                        sbuff = ""
                        sbuff = sbuff & .GetRowCellValue(lxi, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1374288)).ToString & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(742841)
                        sbuff = sbuff & .GetRowCellValue(lxi, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2813970)).ToString & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(742841)
                        fs.WriteLine(sbuff.ToString)

                    End If
                Next
            End With

            ' A closing line is written after the rows, and the file is closed here so it is
            ' complete before GF.ExportGridToExcel reads it.
            fs.WriteLine(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68770))
            fs.Close()

            ' A False result ends the run without touching cnt or lblcount.
            Dim doexport As Boolean = GF.ExportGridToExcel(GF.MYDOCUMENT, filenameToWrite)

            If doexport = False Then
                Exit Sub
            End If

            Dim result = XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1906118), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) + Me.Text, MessageBoxButtons.YesNo)
            ' Any answer other than Yes resets the count label and cnt and skips the database
            ' step.
            If result <> System.Windows.Forms.DialogResult.Yes Then
                lblcount.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                cnt = 0
                Exit Sub
            End If

            'ef parameter
            With ar_talenparam
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68702))
                ' Each entry is a literal name joined to a value. This one sends 1 when
                ' chkselectedclient is checked and 0 otherwise, which the first pass decided.
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2803538) & IIf(chkselectedclient.Checked = True, 1, 0))
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1926551) + filenameToWrite)
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1926586) + GF.COMPCodeno)
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1926666))
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1946480) & dteditStartOpening.Text)
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1946511) & dteditEndOpening.Text)
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4640908))
                ' Both lookup values are turned into strings and trimmed before being added, so a
                ' lookup with no value throws here, and the inner Catch logs it.
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4640943) & leEntityType.EditValue.ToString.Trim)
                .Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4640978) & leReportType.EditValue.ToString.Trim)
            End With
            'ef output parameter
            outParamQuery = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4639918)
            outParamQuery = outParamQuery + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4640288)
            ar_talenoutparam.Add(outParamQuery)

            Try
                ' For the matching GF.DB2 value, a Rnd() number is stored in GF.MySQLUsernameAudit
                ' and appended to the output parameter. The parameter is logged before and after
                ' CommonCryptoEngine.EncryptSql replaces it with the encrypted text.
                If GF.DB2 = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
                    GF.MySQLUsernameAudit = Rnd()
                    ar_talenoutparam.Item(0) &= A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) + GF.MySQLUsernameAudit
                    Logger.WriteLog(CCMService.Common.LogCategory.DEV, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & ar_talenoutparam(0))
                    ar_talenoutparam(0) = CommonCryptoEngine.EncryptSql(ar_talenoutparam(0), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
                    Logger.WriteLog(CCMService.Common.LogCategory.DEV, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38089) & ar_talenoutparam(0))
                End If

                ds = CmnProc.ExecuteDataSetByCmd(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4641013), ar_talenparam, 1, ar_talenoutparam, spErrMsg)

                If ds Is Nothing Then
                    Dim mResult As DialogResult = XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1804084), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    ' The result and message are copied into ds0 and spErrMsg0, which the
                    ' following branch reads.
                    ds0 = ds
                    spErrMsg0 = spErrMsg

                    'For messagebox
                    If UCase(Mid(spErrMsg0, 1, 2)) = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2104) Then

                        grvConTempTable.DataSource = ds0.Tables(0)
                        Dim mResult As DialogResult = XtraMessageBox.Show(Trim(spErrMsg.Substring(2)), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) + Me.Text, MessageBoxButtons.OK)

                        ' When the separator literal occurs, the text between position 3 and the
                        ' separator is shown. For example, with the separator at position 10,
                        ' Mid(s, 3, 7) gives characters 3 to 9. Filter becomes the trimmed text
                        ' after the first separator and serves as the dialog's default file name.
                        ' Without a separator, Filter stays empty.
                        If InStr(spErrMsg0, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71313)) > 0 Then
                            Dim msgres As DialogResult = XtraMessageBox.Show(Me, Trim(Mid(spErrMsg0, 3, InStr(spErrMsg0, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71313)) - 3)), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) + Me.Text)
                            Dim first_loc As Integer = InStr(spErrMsg0, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71313))
                            Dim second_loc As Integer = InStr(first_loc + 1, spErrMsg0, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71313)) - first_loc

                            Filter = Trim(Mid(spErrMsg0, first_loc + 1))


                        Else
                            Dim msgres As DialogResult = XtraMessageBox.Show(Me, spErrMsg0, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) + Me.Text)
                        End If
                        ' CheckFileExists False lets the user type a name that does not exist yet,
                        ' and CheckPathExists True requires an existing folder. Any result other
                        ' than OK ends the run.
                        With frmMDI.Cmdlg
                            .Title = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4640430)
                            .InitialDirectory = GF.MYDOCUMENT
                            .FileName = Filter
                            .CheckFileExists = False
                            .CheckPathExists = True
                            Dim dlgResult As DialogResult = .ShowDialog()
                            If dlgResult <> System.Windows.Forms.DialogResult.OK Then
                                Exit Sub
                            End If
                        End With
                        If frmMDI.Cmdlg.FileName = "" Then
                            Exit Sub
                        End If

                        ' FileName keeps only the chosen name, PathName is the source built from
                        ' exportPath and the name cut from the message, and CMD is the full chosen
                        ' destination.
                        FileName = frmMDI.Cmdlg.SafeFileName
                        PathName = exportPath & Filter
                        CMD = frmMDI.Cmdlg.FileName

                        If FileName = "" Then
                            Exit Sub
                        End If

                        ' The same Strings member is called by name on both the source path
                        ' and the chosen path. The copy runs only when the two results differ.
                        ' The success message below is shown when the copy succeeds or no
                        ' copy is needed.
                        If GetType(Strings).InvokeMember(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1210147), BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing, New Object() {PathName}) <> GetType(Strings).InvokeMember(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1210147), BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing, New Object() {CMD}) Then
                            ' isExport follows the copy result alone, so a failed copy shows no
                            ' success message.
                            Dim isCopied As Boolean = GF.CopyExportedFile(PathName, CMD)
                            Dim isChecked As Boolean = GF.CheckIfExportedFileExist(PathName)
                            isExport = isCopied
                        Else
                            isExport = True
                        End If

                        If isExport Then
                            ' The success text names both the source path and the destination
                            ' path.
                            Dim sucessmsg As String = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1865470) + PathName + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1865481) + CMD
                            XtraMessageBox.Show(Me, sucessmsg, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127371) + Me.Text)
                        End If


                    End If
                    ' Reached after every non-Nothing result, whether or not the prefix matched;
                    ' it clears the count before the temporary grid is refilled by fillgridtemp.
                    lblcount.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878)
                    cnt = 0

                    Dim dsx As Object = fillgridtemp()
                    Me.grvwTempTable.OptionsBehavior.Editable = False

                    'disable for edit in gridview
                    Me.grvwFatcaExport.OptionsBehavior.Editable = False

                    grvwTempTable.OptionsView.ShowGroupPanel = False
                    ' The parameter list is cleared only on this path; a local list is created
                    ' again on the next call anyway.
                    ar_talenparam.Clear()
                End If
            Catch ex As Exception
                ' Errors from the job and save steps are kept in ErrDesc0 and are passed
                ' to SLSLogError.
                ErrDesc0 = ex.Message
                GF.SLSLogError(ex, Me)
            End Try

        Catch ex As Exception
            ' Catches failures outside the inner Try, such as opening the file, the grid passes
            ' and the Excel export.
            GF.SLSLogError(ex, Me)
        Finally
            ' Covers every exit, including the early Exit Sub paths taken before the explicit
            ' close.
            If fs IsNot Nothing Then
                fs.Close()
            End If
        End Try

    End Sub

#End Region


End Class
