' Exports the grid rows ticked "Selected" to a CSV file in the TaStorage folder under NCCMPath,
' then passes that file to a stored procedure chosen by the form's check boxes. frmexport writes
' and stages the file before it asks the user to proceed. Each of the three branches (new-format
' submission, US/non-US export and the default firm export) builds a list of name~value entries
' and calls GetOracleDataSet. On an "OK" reply it binds the returned table and may offer a save
' dialog that copies the produced file from SavePath. The method shares form-level state such as
' intIncre, dsFatca, rwv, msgText, strSQL and the object paths, and resets the counter and screen
' at the end of a run. Option Compare Text makes the = and <> string tests and InStr in this file
' case-insensitive, but not String.Contains.
Option Compare Text
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmFatcaDetailsExport
    Inherits XtraForm

    ''' <summary>
    ''' The steps run in a fixed order: write the CSV, stage it, ask for confirmation, call the
    ''' procedure, handle the reply, then reset.
    ''' </summary>
    Public Sub frmexport()
        Dim expo_file As String
        Dim expo_fileauto As String
        Dim expo_filenew As String
        Dim expo_filepoa As String
        Dim strTempFileName As String
        Dim RowIndex As Integer
        Dim filename As Object
        Dim checkstring As String
        Dim intStartpos As Integer
        Dim intlength As Integer
        Try
            ' expo_fileauto is the name the CSV is written under and is sent as "files~".
            ' expo_file is the default save name and is sent as "dfileName~"; the US/non-US branch
            ' may replace it with a name taken from the server reply. The hour format "h" has no
            ' leading zero and no AM/PM marker.
            expo_fileauto = "Fatca Client Test Export " & Now.ToString("MM-dd-yyyy hmmss") & ".CSV"
            expo_file = "Fatca Client Test Export " & Now.ToString("MM-dd-yyyy hmmss") & ".CSV"
            expo_filenew = "Fatca Detail Export " & Now.ToString("MM-dd-yyyy hmmss") & ".CSV"
            ' The POA name carries only the date. It is used as the save name and source file only
            ' when chkpoagurdian is checked, in the default branch.
            expo_filepoa = "POA Guardian Export " & Now.ToString("M-d-yyyy") & ".CSV"
            strTempFileName = String.Empty
            Dim strq As String = ""
            Dim isSelected As Boolean = False
            Dim dStrClientSurname As New ArrayList
            Dim line As String = String.Empty

            ' The writer opens with append False, so an existing file of that name is overwritten.
            ' The file is created before the checks below, so an early Exit Sub still leaves it on
            ' disk.
            Using Wstream As New IO.StreamWriter(NCCMPath + "TaStorage\" & expo_fileauto, False, System.Text.Encoding.Default)

            ' Commits any pending check-box edit into the grid, so the "Selected" values read
            ' below are current.
            grvwFatcaExport.CloseEditor()
            grvwFatcaExport.ValidateEditor()
            ' Clears column filters so that row handles 0 to RowCount-1 cover every row. Otherwise
            ' filtered-out rows would be neither counted nor written.
            If grvwFatcaExport.FilteredColumnsCount > 0 Then
                grvwFatcaExport.ClearColumnsFilter()
            End If
            ' A firm is required unless the POA/guardian report is requested.
            If lefirm.EditValue = "" AndAlso chkpoagurdian.Checked = False Then
                Dim emsg1 = XtraMessageBox.Show("Please select a Firm!", "Client Level " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If grvwFatcaExport.RowCount = 0 Then
                Dim emsg1 = XtraMessageBox.Show("No Submission Found!", "Client Level " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            intIncre = 0
            With grvwFatcaExport
                Dim n As Integer = .FocusedRowHandle
                For RowIndex = 0 To grvwFatcaExport.RowCount - 1
                    ' This test passes for both Checked and Unchecked, so counting is skipped only
                    ' when chkselectall is Indeterminate.
                    If chkselectall.CheckState = CheckState.Checked Or chkselectall.CheckState = CheckState.Unchecked Then
                        ' chkselectedclient ends True once any selected row is found. Later
                        ' unselected rows take the Continue branch and cannot clear it. For
                        ' example, Selected values 0,1,0 set it False at row 0, set it True with a
                        ' count of 1 at row 1, and skip row 2.
                        If grvwFatcaExport.GetRowCellValue(RowIndex, "Selected") = 1 Then
                            chkselectedclient.Checked = True
                            ' intIncre is a form-level counter, zeroed before this loop.
                            intIncre = intIncre + 1
                        ElseIf intIncre = 0 Then
                            chkselectedclient.Checked = False
                        Else
                            Continue For
                        End If
                    End If
                Next
            End With
            lblcount.Text = intIncre
            If intIncre = 0 Then
                Dim emsg1 = XtraMessageBox.Show("No Submission Found!", "Client Level " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            With grvwFatcaExport
                Dim n As Integer = .FocusedRowHandle
                For RowIndex = 0 To .RowCount - 1
                    ' This second pass writes one line per selected row, in grid row-handle order.
                    ' The counting pass above has already guaranteed at least one such row.
                    If grvwFatcaExport.GetRowCellValue(RowIndex, "Selected") = 1 Then
                        line = ""
                        ' Values are written unquoted, each followed by a comma, e.g. "A123,F9,".
                        ' A Nothing cell makes ToString throw, which reaches Manage_Error once the
                        ' Using block has closed the writer.
                        line += .GetRowCellValue(RowIndex, "New Format Fatca Client Code").ToString() + ","
                        line += .GetRowCellValue(RowIndex, "Fatca Code").ToString() + ","
                        Wstream.WriteLine(line.ToString())
                    End If
                Next
            End With
            ' A trailing empty line follows the data rows.
            Wstream.WriteLine("")
            Wstream.Close()
            End Using

            ' The file is complete and closed by this point. If AttachFiletoDirectory returns
            ' False, the export ends without prompting and without resetting the counter.
            If AttachFiletoDirectory(NCCMPath, expo_fileauto) = False Then Exit Sub
            ' The branches are checked in priority order: new-format submission first, then
            ' US/non-US export, otherwise the default firm export.
            If chkfatcanewformat.Checked Then
                Dim lstparams As New ArrayList
                If XtraMessageBox.Show("Proceed to Fatca Submission?", "Client Level " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' The list starts with the entry "filename", followed by name~value entries.
                    ' It goes to GetOracleDataSet together with lstparams.
                    With dStrClientSurname
                        .Add("filename")
                        .Add("firm~" & lefirm.EditValue)
                        .Add("client~" & CCMClientID)
                        .Add("files~" & expo_fileauto)
                        .Add("directory~" & CCMPath)
                        .Add("dfileName~" & expo_filenew)
                    End With
                    strSQL &= ""
                    strSQL &= ""
                    lstparams.Add(strSQL)
                    Try
                        ' When useEncrypt is empty, the statement text in lstparams(0) gets a
                        ' suffix from Rnd and is passed through EncryptSql. Debug log entries are
                        ' written before and after the call.
                        If useEncrypt = "" Then
                            strRandomKey = CStr(Rnd())
                            lstparams(0) &= "" & strRandomKey
                            Logger.WriteLog(LogCategory.Debug, "" & lstparams(0))
                            lstparams(0) = CommonCryptoEngine.EncryptSql(lstparams(0), "ENCRYPTION_KEY_PLACEHOLDER")
                            Logger.WriteLog(LogCategory.Debug, "" & lstparams(0))
                        End If
                        dsFatca = GetOracleDataSet("Exec TaSubmitFatca ?, ' ',null ", dStrClientSurname, 1, lstparams, strReturn)
                        ' A Nothing result counts as failure. Otherwise strReturn carries the
                        ' status text that decides what follows.
                        If dsFatca Is Nothing Then
                            XtraMessageBox.Show("Information not Saved, Please contact your System Administrator!", "Client Level " & Me.Text, MessageBoxButtons.OK)
                            Exit Sub
                        Else
                            rwv = dsFatca
                            msgText = strReturn
                        End If

                        ' Only replies starting with "OK", in any case, count as success. The rest
                        ' of the reply is shown trimmed, so "OK Submitted" displays "Submitted".
                        If UCase(Mid(msgText, 1, 2)) = "OK" Then
                            grvConTempTable.DataSource = rwv.Tables(0)
                            Dim emsg1 = XtraMessageBox.Show(Trim(strReturn.Substring(2)), "Client Level " & Me.Text, MessageBoxButtons.OK)
                            ' A reply containing "Go to" leads to a save dialog that offers
                            ' expo_filenew. This path ends with Exit Sub, so the counter, screen
                            ' and timer reset below are not reached.
                            If strReturn.Contains("Go to") Then
                                With fdlgsaveas.Cmdlg
                                    .Title = "Save as Fatca Information file for client and firm to be expected for Submission"
                                    .InitialDirectory = CCMPath
                                    .FileName = expo_filenew
                                    .CheckFileExists = False
                                    .CheckPathExists = True
                                    Dim res As DialogResult
                                    res = .ShowDialog
                                    If res <> Windows.Forms.DialogResult.OK Then Exit Sub
                                End With
                                If fdlgsaveas.Cmdlg.FileName = "" Then Exit Sub
                                ' SafeFileName is the chosen name without its folder. An empty
                                ' name ends the export.
                                filename = fdlgsaveas.Cmdlg.SafeFileName
                                objSourcePath = SavePath & expo_filenew
                                objTargetPath = fdlgsaveas.Cmdlg.FileName
                                If filename = "" Then
                                    Exit Sub
                                End If
                                ' The copy is skipped when source and target are the same path,
                                ' ignoring case.
                                If UCase(objSourcePath) <> UCase(objTargetPath) Then CopyFile(objSourcePath, objTargetPath)
                                checkstring = "File " + objSourcePath + " andFirm Fatca Code " + objTargetPath
                                Dim res1 = XtraMessageBox.Show(Me, checkstring, "Client Level " & Me.Text)
                                Exit Sub
                            End If
                        End If
                        ' This reset runs after any reply that is not "OK", and after an "OK"
                        ' reply without "Go to". It clears the counter and screen, makes both
                        ' grids read-only and starts tmrExportFatca.
                        lblcount.Text = "0"
                        intIncre = 0
                        ClearClientScreen()
                        Me.grvwTempTable.OptionsBehavior.Editable = False
                        Me.grvwFatcaExport.OptionsBehavior.Editable = False
                        Me.grvwTempTable.OptionsView.ShowGroupPanel = False
                        tmrExportFatca.Start()
                        dsFatca.Clear()
                    Catch ex As Exception
                        ' The message is kept in strErrorMsg before Manage_Error handles the
                        ' exception.
                        strErrorMsg = ex.Message
                        Manage_Error(ex, Me)
                    End Try
                Else
                    ' If the user declines, only the counter is reset. The staged CSV stays where
                    ' AttachFiletoDirectory put it.
                    lblcount.Text = "0"
                    intIncre = 0
                End If
            ElseIf chkFATCAUSExport.Checked Or ChkFATCANonUSExport.Checked Then
                If XtraMessageBox.Show("Proceed to Fatca Submission?", "Client Level " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Dim lstparams As New ArrayList
                    With dStrClientSurname
                        .Add("filename")
                        .Add("" & CCMUserID)
                        ' The dates are sent as the editors' display text, so their format follows
                        ' each control's display format.
                        .Add("" & dteditStartOpening.Text)
                        .Add("" & dteditEndOpening.Text)
                        .Add("directory~" & CCMPath)
                        ' The client entry ends in "USA" or "NON-USA", depending on
                        ' chkFATCAUSExport.
                        .Add("client~" & "" & "-" & IIf(chkFATCAUSExport.Checked, "USA", "NON-USA"))
                        .Add("disable~Yes")
                        .Add("eopencode~" & IIf(chkEditEntireDt.Checked, "1", "0"))
                    End With
                    strSQL &= ""
                    strSQL &= ""
                    lstparams.Add(strSQL)
                    Try
                        If useEncrypt = "" Then
                            strRandomKey = CStr(Rnd())
                            lstparams(0) &= "" & strRandomKey
                            Logger.WriteLog(LogCategory.Debug, "" & lstparams(0))
                            lstparams(0) = CommonCryptoEngine.EncryptSql(lstparams(0), "ENCRYPTION_KEY_PLACEHOLDER")
                            Logger.WriteLog(LogCategory.Debug, "" & lstparams(0))
                        End If
                        dsFatca = GetOracleDataSet("Exec TaExportFatca ?, ?, ?, ?, ?, ' ', null ", dStrClientSurname, 1, lstparams, strReturn)
                        If dsFatca Is Nothing Then
                            XtraMessageBox.Show("Information not Saved, Please contact your System Administrator!", "Client Level " & Me.Text, MessageBoxButtons.OK)
                            Exit Sub
                        Else
                            rwv = dsFatca
                            msgText = strReturn
                        End If

                        ' Unlike the other branches, an "OK" reply here always leads to the save
                        ' dialog, with or without "Go to".
                        If UCase(Mid(msgText, 1, 2)) = "OK" Then
                            grvConTempTable.DataSource = rwv.Tables(0)
                            Dim emsg1 = XtraMessageBox.Show(Trim(strReturn.Substring(2)), "Client Level " & Me.Text, MessageBoxButtons.OK)
                            If InStr(msgText, "Go to") > 0 Then
                                ' With the reply "OK 12 rows Go to X.CSV Go to", the first "Go to"
                                ' is at position 12. This box then shows Mid(msgText, 3, 9)
                                ' trimmed, which is "12 rows".
                                Dim msgbx = XtraMessageBox.Show(Me, Trim(Mid(msgText, 3, InStr(msgText, "Go to") - 3)), "Client Level " & Me.Text)
                                intStartpos = InStr(msgText, "Go to")
                                intlength = InStr(intStartpos + 1, msgText, "Go to") - intStartpos
                                ' The proposed save name is cut from the text after the first "Go
                                ' to", ending before the next "Go to". Without a second marker the
                                ' Mid length is negative and throws, which the inner Catch
                                ' reports.
                                expo_file = Trim(Mid(msgText, intStartpos + Len("Go to")))
                                ' Continuing the example, Mid from position 17 trimmed gives
                                ' "X.CSV Go to". The second "Go to" is at position 7 there, so
                                ' expo_file becomes "X.CSV".
                                intStartpos = InStr(expo_file, "Go to")
                                expo_file = Trim(Mid(expo_file, 1, intStartpos - 1))
                            Else
                                Dim msgbxr = XtraMessageBox.Show(Me, msgText, "Client Level " & Me.Text)
                            End If
                            ' This dialog starts in NCCMPath rather than CCMPath. It offers
                            ' expo_file, which is either the name from the server reply or the
                            ' timestamped default.
                            With fdlgsaveas.Cmdlg
                                .Title = "Save as Fatca Information file for client and firm to be expected for Submission"
                                .InitialDirectory = NCCMPath
                                .FileName = expo_file
                                .CheckFileExists = False
                                .CheckPathExists = True
                                Dim res As DialogResult
                                res = .ShowDialog
                                If res <> Windows.Forms.DialogResult.OK Then Exit Sub
                            End With
                            If fdlgsaveas.Cmdlg.FileName = "" Then Exit Sub
                            filename = fdlgsaveas.Cmdlg.SafeFileName
                            objSourcePath = SavePath & expo_file
                            objTargetPath = fdlgsaveas.Cmdlg.FileName
                            If filename = "" Then
                                Exit Sub
                            End If
                            ' Here the source is also removed through RemoveFromTaStorage after
                            ' the copy. No Exit Sub follows, so the reset below still runs.
                            If UCase(objSourcePath) <> UCase(objTargetPath) Then
                                CopyFile(objSourcePath, objTargetPath)
                                RemoveFromTaStorage(objSourcePath)
                                isSelected = True
                            End If
                            checkstring = "File " + objSourcePath + " andFirm Fatca Code " + objTargetPath
                            Dim msg = XtraMessageBox.Show(Me, checkstring, "Client Level " & Me.Text)
                        End If
                        ' Unlike the other two branches, this reset does not start tmrExportFatca.
                        lblcount.Text = "0"
                        intIncre = 0
                        Dim xx = ClearClientScreen()
                        Me.grvwTempTable.OptionsBehavior.Editable = False
                        Me.grvwFatcaExport.OptionsBehavior.Editable = False
                        Me.grvwTempTable.OptionsView.ShowGroupPanel = False
                        dsFatca.Clear()
                    Catch ex As Exception
                        strErrorMsg = ex.Message
                        Manage_Error(ex, Me)
                    End Try
                Else
                    lblcount.Text = "0"
                    intIncre = 0
                End If
            Else
                If XtraMessageBox.Show("Proceed to Fatca Submission?", "Client Level " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Dim lstparams As New ArrayList
                    With dStrClientSurname
                        .Add("filename")
                        .Add("firm~" & lefirm.EditValue)
                        .Add("client~" & CCMClientID)
                        ' Check-box options are encoded as 1 or 0 in the name~value entries.
                        ' awarerep chooses "editreport" or "editrep" from the POA check box.
                        .Add("checkuniclient~" & IIf(chkselectedclient.Checked, 1, 0))
                        .Add("files~" & expo_fileauto)
                        .Add("directory~" & CCMPath)
                        .Add("dfileName~" & expo_file)
                        .Add("unxbyfirm~" & IIf(chkonlyunexpclient.Checked, 1, 0))
                        .Add("lowunclnt~" & CStr(1))
                        .Add("bbyClient~" & "")
                        .Add("combyClient~" & "")
                        .Add("indclient~" & "")
                        .Add("excludeinac~" & IIf(chkignoreinactiveclient.Checked, 1, 0))
                        .Add("shwmoddat~" & IIf(chkmodifieddata.Checked, 1, 0))
                        .Add("awarerep~" & IIf(chkpoagurdian.Checked, "editreport", "editrep"))
                    End With
                    strSQL &= ""
                    strSQL &= ""
                    lstparams.Add(strSQL)
                    Try
                        If useEncrypt = "" Then
                            strRandomKey = CStr(Rnd())
                            lstparams(0) &= "" & strRandomKey
                            Logger.WriteLog(LogCategory.Debug, "" & lstparams(0))
                            lstparams(0) = CommonCryptoEngine.EncryptSql(lstparams(0), "ENCRYPTION_KEY_PLACEHOLDER")
                            Logger.WriteLog(LogCategory.Debug, "" & lstparams(0))
                        End If
                        ' The default branch uses the longer placeholder list of the TaExportFatca
                        ' call.
                        dsFatca = GetOracleDataSet("Exec TaExportFatca ?, ?, ?, ?, ?, ?, ? , ?, ?, ?, ?, ? ,?, ?, ?, ?, ?, ?, ?", dStrClientSurname, 1, lstparams, strReturn)
                        If dsFatca Is Nothing Then
                            Dim emsg2 = XtraMessageBox.Show("Information not Saved, Please contact your System Administrator!", "Client Level " & Me.Text, MessageBoxButtons.OK)
                            Exit Sub
                        Else
                            rwv = dsFatca
                            msgText = strReturn
                        End If

                        If UCase(Mid(msgText, 1, 2)) = "OK" Then
                            grvConTempTable.DataSource = rwv.Tables(0)
                            Dim emsg1 = XtraMessageBox.Show(Trim(strReturn.Substring(2)), "Client Level " & Me.Text, MessageBoxButtons.OK)
                            If strReturn.Contains("Go to") Then
                                With fdlgsaveas.Cmdlg
                                    .Title = "Save as Fatca Information file for client and firm to be expected for Submission"
                                    .InitialDirectory = CCMPath
                                    ' The POA choice selects both the dialog's default name and
                                    ' the source path below, so the two tests must stay in step.
                                    If chkpoagurdian.Checked Then
                                        .FileName = expo_filepoa
                                    Else
                                        .FileName = expo_file
                                    End If
                                    .CheckFileExists = False
                                    .CheckPathExists = True
                                    Dim res As DialogResult
                                    res = .ShowDialog
                                    If res <> Windows.Forms.DialogResult.OK Then Exit Sub
                                End With
                                If fdlgsaveas.Cmdlg.FileName = "" Then Exit Sub
                                filename = fdlgsaveas.Cmdlg.SafeFileName
                                If chkpoagurdian.Checked Then
                                    objSourcePath = SavePath & expo_filepoa
                                Else
                                    objSourcePath = SavePath & expo_file
                                End If
                                objTargetPath = fdlgsaveas.Cmdlg.FileName
                                If filename = "" Then
                                    Exit Sub
                                End If

                                ' Unlike the US/non-US branch, the source file is copied but not
                                ' removed.
                                If UCase(objSourcePath) <> UCase(objTargetPath) Then
                                    CopyFile(objSourcePath, objTargetPath)
                                End If
                                checkstring = "File " + objSourcePath + " andFirm Fatca Code " + objTargetPath
                                Dim msg = XtraMessageBox.Show(Me, checkstring, "Client Level " & Me.Text)
                                Exit Sub
                            End If
                        End If
                        lblcount.Text = "0"
                        intIncre = 0
                        Dim xx = ClearClientScreen()
                        Me.grvwTempTable.OptionsBehavior.Editable = False
                        Me.grvwFatcaExport.OptionsBehavior.Editable = False
                        Me.grvwTempTable.OptionsView.ShowGroupPanel = False
                        tmrExportFatca.Start()
                        dsFatca.Clear()
                    Catch ex As Exception
                        strErrorMsg = ex.Message
                        Manage_Error(ex, Me)
                    End Try
                Else
                    lblcount.Text = "0"
                    intIncre = 0
                End If
            End If
        Catch ex As Exception
            ' The outer handler catches anything not handled by an inner Try, including failures
            ' while writing the CSV and in AttachFiletoDirectory.
            Manage_Error(ex, Me)
        End Try
    End Sub

End Class
