Option Compare Text
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports CCMService.Common
Imports CCMService.Entity
Partial Public Class frmClientReTransmit
    Inherits XtraForm

    ''' <summary>
    ''' Steps run in this order: empty check, file name, audit entry, file write, external copy,
    ''' confirmation, job dispatch, result message, reset. An early Return keeps what came before
    ''' it, so the audit entry and the written file stay in place when the copy or a job fails.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Dim filenamer As String = ""
        Dim templat As String = ""
        Dim filelist As String = ""
        Dim demopath As String = ""
        Dim fileinfo As String = ""
        Dim imagecopystatus As Long = 0
        Dim imagemqarray As New ArrayList
        ' The empty check reads the grid's row count, but the file body comes from
        ' dtClientDataIssueextracts, so a grid with rows over an empty table still produces an
        ' empty file.
        If grVwReTransmit.RowCount = 0 Then
            Dim dr As System.Windows.Forms.DialogResult
            dr = XtraMessageBox.Show("No Data Available", "Info " + Me.Text, MessageBoxButtons.OK)
        Else
            Dim fbno As Integer
            ' Rnd returns a value in [0,1) and CInt rounds, so fbno runs from 0 to 10. It becomes
            ' 10 once Rnd*10 reaches 9.5, and Right(...,2) keeps both digits in that case.
            fbno = CInt(Rnd() * 10)

            ' The name is "LPCPD_", then the day, month and four-digit year as eight digits, then
            ' the one- or two-digit fbno, then ".dat". Two saves on the same day can therefore
            ' produce the same name.
            Dim filenamrr As String = "LPCPD_" + Format(Now, "ddMMyyyy") + Microsoft.VisualBasic.Right(fbno.ToString.Trim, 2) + ".dat"
            transactionrecpannosave = "ESTAMP"

            ' The audit entry is recorded before anything is written, so it exists even when a
            ' later step aborts.
            Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.ReTransmit, My.Forms.frmMain.mnuClientRetransmit)
            ' False as the second argument truncates an existing file of the same name.
            ' Encoding.Default writes in the system's ANSI code page rather than UTF-8.
            Using objWriter As New System.IO.StreamWriter(CommonVariables.Logpath & "\" + filenamrr, False, Encoding.Default)
            Dim stl As String = ""
            For i As Integer = 0 To dtClientDataIssueextracts.Rows.Count - 1
                stl = ""
                For j As Integer = 0 To dtClientDataIssueextracts.Columns.Count - 1
                    ' Each cell is trimmed and appended with no delimiter between cells, so cells
                    ' "AB " and " 12" produce the line "AB12". One line is written per table row.
                    stl = stl & Replace(dtClientDataIssueextracts.Rows(i).Item(j).ToString.Trim, "", "") & ""
                Next
                objWriter.WriteLine(stl)
                stl = ""
            Next
            objWriter.Close()
            End Using
            Dim iChoice As String

            ' The folder and the backslash-prefixed name are passed separately. A False result
            ' ends the handler before the user is asked, and the local file stays behind.
            If CopyIssueExtractToAnotherSystem(CommonVariables.Logpath, "\" + filenamrr) = False Then
                Return
            End If

            ' The dialog result is stored in a String and matched against vbYes and vbCancel
            ' through implicit conversion. Choosing No matches neither case, so nothing further
            ' happens.
            iChoice = XtraMessageBox.Show("Do you want to re-transmit the file created locally?", "Info " + Me.Text, MessageBoxButtons.YesNoCancel)
            Select Case iChoice

                Case vbYes
                    Try
                        ' The fragments go to HarvestSQLDML as separate list items rather than one
                        ' joined string. TrackIDs, Acctnopass, Pannopass and the CommonVariables
                        ' values are concatenated into them as they stand.
                        Dim myfilesvector As New ArrayList
                        With myfilesvector
                            .Add("UPDATE T_TRANSACTION_CUM_TAX_RETURN")
                            .Add("SET BTX_STATUS='ACNEW'")
                            .Add("Where TXN_TRACK_NUMBER='" & TrackIDs)
                            .Add("And ampin='" & Acctnopass)
                            .Add("AND REC_PAN_NO='" & Pannopass)
                            .Add("AND TXN_TRN_CODE='" & CommonVariables.FormTyp)
                            .Add("AND FD_FORM_TYPE='" & CommonVariables.FormTypFD)
                            .Add("AND RD_FORM_TYPE='" & CommonVariables.FormTypRD)
                            .Add("FILE_NAME=" & filenamrr)
                            .Add("AND USER_PAN='" & CommonVariables.PanNo)
                            .Add("FILE_PATH=" & CommonVariables.TemplatePath)
                            .Add("AND TXN_STATUS='ACNEW'")
                            .Add("AND BTX_STATUS IS NOT NULL")
                            .Add("AND TXN_TYPE='RT'")
                            .Add("AND DELETED='N'")
                            .Add("AND REC_TYPE='D'")
                            .Add("AND CLIENT_CODE='" & CommonVariables.ClientCode)
                            .Add("AND CLIENT_NAME='" & CommonVariables.ClientName)
                            .Add("AND BRANCH_CODE='" & CommonVariables.ClientBranch)
                            .Add("AND ZONE_CODE='" & CommonVariables.ClientZone)
                        End With
                        Dim LastQuery As String = ""
                        ' Each branch checks the form-type and edition settings before choosing a
                        ' job name. A combination that no If covers leaves LastQuery empty.
                        Select Case leAcctType.Text
                            Case "CPD"
                                ' Any other form/edition for CPD shows a message and returns, so
                                ' no job runs.
                                If CommonVariables.FormTyp = "10D" And CommonVariables.Edition = "2.0" Then
                                    LastQuery = HarvestSQLDML("TransformFile10Dv2.0", myfilesvector, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                Else
                                    XtraMessageBox.Show("Invalid Form/Edition for the selected account type", "Info " + Me.Text)
                                    Return
                                End If
                            Case "FD", "MIS"
                                ' FD and MIS share this branch. When FormTypFD is "2.0", the job
                                ' is refused if the account-type editor's value is 2 and otherwise
                                ' runs TransformFileFDv2. A FormTypFD of "10D" with another
                                ' EditionNew runs nothing.
                                If CommonVariables.FormTypFD = "10D" And CommonVariables.EditionNew = "10D" Then
                                    LastQuery = HarvestSQLDML("TransformFileFD", myfilesvector, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                ElseIf CommonVariables.FormTypFD = "2.0" Then
                                    If leAcctType.EditValue = 2 Then
                                        XtraMessageBox.Show("Invalid Form/Edition for the selected account type", "Info " + Me.Text)
                                        Return
                                    End If
                                    LastQuery = HarvestSQLDML("TransformFileFDv2", myfilesvector, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                End If
                            Case "RD", "RECURRING DEPOSIT"
                                ' CopyTemplateFile runs first, then the per-track files are
                                ' cleared, then TransformFileRD runs. The second call overwrites
                                ' LastQuery, so only TransformFileRD's result decides the message
                                ' below.
                                If CommonVariables.FormTypRD = "10D" And CommonVariables.EditionNew = "10D" Then
                                    imagemqarray.Add("UPDATE T_TRANSACTION_CUM_TAX_RETURN")
                                    imagemqarray.Add("FILE_NAME=" & filenamrr)
                                    imagemqarray.Add("FILE_PATH=" & CommonVariables.TemplatePath)
                                    LastQuery = HarvestSQLDML("CopyTemplateFile", imagemqarray, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                    filelist = CommonVariables.TransmitPath + "\Retransmit\"
                                    Dim trackno As String = ""
                                    For k As Integer = 0 To grVwReTransmit.RowCount - 1
                                        ' Only rows whose Select cell equals 1 are processed, and
                                        ' all four prefixed names are cleared for each such track
                                        ' number. The first False from ClearOldFile aborts the
                                        ' whole handler, and the calls already made for earlier
                                        ' rows keep their effect.
                                        If grVwReTransmit.GetRowCellValue(k, "Select") = 1 Then
                                            trackno = grVwReTransmit.GetRowCellValue(k, "TrackNo").ToString.Trim
                                            If Not ClearOldFile(filelist, "LPFD_" + trackno + ".dat") Then Return
                                            If Not ClearOldFile(filelist, "LPRD_" + trackno + ".dat") Then Return
                                            If Not ClearOldFile(filelist, "LPKVP_" + trackno + ".dat") Then Return
                                            If Not ClearOldFile(filelist, "LPPPF_" + trackno + ".dat") Then Return
                                        End If
                                    Next
                                    LastQuery = HarvestSQLDML("TransformFileRD", myfilesvector, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                    templat = CommonVariables.TemplatePath + "*.dat"
                                    filelist = CommonVariables.TransmitPath + "\Outbox\"
                                    demopath = "C:\CCMTemp\Template.dat"
                                ElseIf CommonVariables.FormTypRD = "2.0" Then
                                    ' The RD 2.0 path runs the FDv2 job and is refused when the
                                    ' editor value is 4.
                                    If leAcctType.EditValue = 4 Then
                                        XtraMessageBox.Show("Invalid Form/Edition for the Selected Account Type", "Info " + Me.Text)
                                        Return
                                    End If
                                    LastQuery = HarvestSQLDML("TransformFileFDv2", myfilesvector, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                End If
                            Case "KVP"
                                ' The first two KVP combinations both run TransformFileKVP and
                                ' differ in FormTypRD and the ClientConfig(16) flag. The third
                                ' runs CopyTemplateFile and stamps template files instead of
                                ' running a transform, so LastQuery holds the copy job's result.
                                If CommonVariables.FormTypFD = "10D" And CommonVariables.FormTypRD = "2.0" And CommonVariables.EditionNew = "10D" Then
                                    LastQuery = HarvestSQLDML("TransformFileKVP", myfilesvector, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                ElseIf CommonVariables.FormTypFD = "10D" And CommonVariables.FormTypRD = "10D" And CommonVariables.ClientConfig(16) = "Y" And CommonVariables.EditionNew = "10D" Then
                                    LastQuery = HarvestSQLDML("TransformFileKVP", myfilesvector, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                ElseIf CommonVariables.FormTypFD = "2.0" And CommonVariables.FormTypRD = "10D" And CommonVariables.EditionNew = "10D" Then
                                    imagemqarray.Add("UPDATE T_TRANSACTION_CUM_TAX_RETURN")
                                    imagemqarray.Add("FILE_NAME=" & filenamrr)
                                    imagemqarray.Add("FILE_PATH=" & CommonVariables.TemplatePath)
                                    LastQuery = HarvestSQLDML("CopyTemplateFile", imagemqarray, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                    templat = CommonVariables.TemplatePath + "*.dat"
                                    filelist = CommonVariables.TransmitPath + "\Outbox\"
                                    ' Dir with a pattern starts enumerating matching files in the
                                    ' template folder. Each later Dir() without arguments returns
                                    ' the next name, and an empty string ends the loop.
                                    fileinfo = Dir(templat, FileAttribute.Normal)
                                    Do While fileinfo <> ""
                                        templat = CommonVariables.TemplatePath + fileinfo
                                        filelist = CommonVariables.TransmitPath + "\Sent\" + fileinfo
                                        demopath = "C:\CCMTemp\" + fileinfo
                                        ' File.Copy without an overwrite flag throws when the
                                        ' target already exists, so any earlier copy in C:\CCMTemp
                                        ' is deleted first.
                                        If File.Exists(demopath) Then Kill(demopath)
                                        File.Copy(templat, demopath)
                                        ' A non-empty copy gets "EOF" appended after its content,
                                        ' while an empty copy is reopened for output and holds
                                        ' only "EOF". Print writes the text without a line
                                        ' terminator.
                                        imagecopystatus = CLng(GetFileSize(demopath))
                                        If imagecopystatus > 0 Then
                                            FileOpen(1, demopath, OpenMode.Append)
                                            Print(1, "EOF")
                                            FileClose(1)
                                        Else
                                            FileOpen(1, demopath, OpenMode.Output)
                                            Print(1, "EOF")
                                            FileClose(1)
                                        End If
                                        ' Here filelist is a full path that includes the file
                                        ' name, so each stamped copy lands in the Sent folder
                                        ' under its template name.
                                        FileCopy(demopath, filelist)
                                        fileinfo = Dir()
                                    Loop
                                End If
                            Case "PPF"
                                ' PPF runs two independent blocks. This one clears per-track
                                ' retransmit files when FormTypRD and EditionNew are both "10D",
                                ' and the If chain below chooses the job whether or not this block
                                ' ran.
                                If CommonVariables.FormTypRD = "10D" And CommonVariables.EditionNew = "10D" Then
                                    imagemqarray.Add("UPDATE T_TRANSACTION_CUM_TAX_RETURN")
                                    imagemqarray.Add("FILE_NAME=" & filenamrr)
                                    imagemqarray.Add("FILE_PATH=" & CommonVariables.TemplatePath)
                                    LastQuery = HarvestSQLDML("CopyTemplateFile", imagemqarray, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                    filelist = CommonVariables.TransmitPath + "\Retransmit\"
                                    Dim trackno As String = ""
                                    For k As Integer = 0 To grVwReTransmit.RowCount - 1
                                        If grVwReTransmit.GetRowCellValue(k, "Select") = 1 Then
                                            trackno = grVwReTransmit.GetRowCellValue(k, "TrackNo").ToString.Trim
                                            If Not ClearOldFile(filelist, "LPFD_" + trackno + ".dat") Then Return
                                            If Not ClearOldFile(filelist, "LPRD_" + trackno + ".dat") Then Return
                                            If Not ClearOldFile(filelist, "LPKVP_" + trackno + ".dat") Then Return
                                            If Not ClearOldFile(filelist, "LPPPF_" + trackno + ".dat") Then Return
                                        End If
                                    Next
                                End If
                                ' The chain keys on all three form types. Only the all-"10D" case
                                ' runs TransformFilePPF, and the other listed combinations reuse
                                ' the KVP, FDv2, FD or RD jobs.
                                If CommonVariables.FormTyp = "10D" And CommonVariables.FormTypFD = "10D" And CommonVariables.FormTypRD = "10D" And CommonVariables.EditionNew = "10D" Then
                                    LastQuery = HarvestSQLDML("TransformFilePPF", myfilesvector, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                    templat = CommonVariables.TemplatePath + "*.dat"
                                    filelist = CommonVariables.TransmitPath + "\Outbox\"
                                    demopath = "C:\CCMTemp\Template.dat"
                                ElseIf CommonVariables.FormTyp = "2.0" And CommonVariables.FormTypFD = "10D" And CommonVariables.FormTypRD = "10D" And CommonVariables.EditionNew = "10D" Then
                                    LastQuery = HarvestSQLDML("TransformFileKVP", myfilesvector, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                ElseIf CommonVariables.FormTyp = "10D" And CommonVariables.FormTypFD = "2.0" And CommonVariables.FormTypRD = "2.0" And CommonVariables.EditionNew = "10D" Then
                                    LastQuery = HarvestSQLDML("TransformFileFDv2", myfilesvector, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                ElseIf CommonVariables.FormTyp = "10D" And CommonVariables.FormTypFD = "10D" And CommonVariables.FormTypRD = "2.0" And CommonVariables.EditionNew = "10D" Then
                                    LastQuery = HarvestSQLDML("TransformFileFD", myfilesvector, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                ElseIf CommonVariables.FormTyp = "10D" And CommonVariables.FormTypFD = "2.0" And CommonVariables.FormTypRD = "10D" And CommonVariables.EditionNew = "10D" Then
                                    LastQuery = HarvestSQLDML("TransformFileRD", myfilesvector, CommonVariables.PanNo, CommonVariables.BuFinYr, CommonVariables.DefaultConStringCOL2(0), 1)
                                End If
                        End Select
                        ' The returned string holds a two-character status followed by message
                        ' text, and both outcomes show the text after the first two characters.
                        ' Only an "OK" prefix continues on to the reset. An empty LastQuery makes
                        ' Substring throw, and the Catch below logs it.
                        If LastQuery.Substring(0, 2) = "OK" Then
                            XtraMessageBox.Show(LastQuery.Substring(2), "Info " + Me.Text, MessageBoxButtons.OK)
                        Else
                            XtraMessageBox.Show(LastQuery.Substring(2), "Info " + Me.Text, MessageBoxButtons.OK)
                            Return
                        End If

                        ' The reset runs only after a successful job and receives the original
                        ' sender and event arguments.
                        cmdReset_Click(sender, e)
                    Catch ex As Exception
                        ' An exception anywhere in the Yes path goes to ExceptionLogger with this
                        ' form, and the handler ends without a reset. This covers file copies,
                        ' ClearOldFile, HarvestSQLDML and the Substring above.
                        ExceptionLogger(ex, Me)
                    End Try

                ' Cancel does nothing further, and the written local file and the audit entry
                ' remain.
                Case vbCancel

            End Select
        End If
    End Sub

End Class
