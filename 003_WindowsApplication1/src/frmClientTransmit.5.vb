' Exports the ticked rows of the transmit grid to a dated comma-separated upload file. If the user
' agrees, it then runs a server-side transmit script chosen by the account type and the configured
' code flags. The click handler first commits grid edits and refuses an empty or unticked grid,
' writes each ticked row, and ends the file with an EOF line before copying it. Depending on the
' account type, it may also log the transmission, push five package files per member, or stamp and
' copy waiting message files to the host share. A result starting with "OK" refreshes the grid,
' enables the JV transfer button and flags the sent rows "A", which blocks them from being saved
' again; Option Compare Text makes every string test here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.IO.Compression
Imports System.Net.Http

Imports System.Data.OleDb
Imports WindowsApplication1.clsUtility
Imports WindowsApplication1.CCMWSReference
Imports DevExpress.XtraBars
Imports CCMService.Entity
Imports System.Linq
Imports System.Text
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Editors
Imports System.DirectoryServices
Imports DevExpress.Utils.Menu
Imports WindowsApplication1.clsEnum
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid
Imports WindowsApplication1.Encryption
Imports Renci.SshNet

Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Takes no inputs beyond the grid and the form's settings (strDataTrans, strHost, strServer,
    ''' strDatabase, strMessageFile, the strPCCode flags and strParam/strOption values), so these
    ''' must hold usable values before the button is pressed.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim strReport As String = ""
        Dim strPolFileName As String = ""
        Dim strPolTmpFileName As String = ""
        Dim strTmp As String = ""
        Dim strLogFileName As String = ""
        Dim intFileSize As Long = 0
        Dim intCntr As Integer = 0
        Dim arrItem As New ArrayList
        Dim strFileName As String
        ' Commits any cell still being edited, so a checkbox the user has just ticked is counted
        ' by the scans below.
        grVwTransmit.CloseEditor()
        If grVwTransmit.RowCount = 0 Then
            XtraMessageBox.Show("No Data to Transmit", "CCM - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Only needs to know that at least one row is ticked, so the scan stops at the first row
        ' whose CHECK equals 1.
        For i As Integer = 0 To grVwTransmit.RowCount - 1 Step 1
            If grVwTransmit.GetRowCellValue(i, "CHECK") = 1 Then
                intCntr = 1
                Exit For
            End If
        Next
        If intCntr = 0 Then
            XtraMessageBox.Show("There is no Data Selected to Transmit", "CCM - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        ' The name holds only the day, so a second save on the same day writes over the earlier
        ' file; for example, on 5 March 2024 it is CCM_Upload_05032024.DAT.
        strFileName = "CCM_Upload_" & Now.ToString("ddMMyyyy") & ".DAT"
        g_CurrentModule = clsEnum.SysModule.Transmit
        ' The audit entry is registered before anything is written, so it is recorded even when
        ' the save later stops or the user declines to transmit.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Transmit, clsEnum.Audit.AuditModule.Transmit)
        ' The second argument False opens the file for overwrite rather than append, using the
        ' system's default ANSI encoding.
        Dim sw As New StreamWriter(strDataTrans & "\" & strFileName, False, System.Text.Encoding.Default)

        Dim str12 As String = ""
        For i As Integer = 0 To grVwTransmit.RowCount - 1 Step 1
            str12 = ""
            ' Unticked rows are skipped, so the file holds only the selected records.
            If grVwTransmit.GetRowCellValue(i, "CHECK") <> 1 Then Continue For
            ' A ticked row already flagged "A" aborts the whole save. Rows written before it stay
            ' in the closed file, and no copy or transmit happens.
            If grVwTransmit.GetRowCellValue(i, "c_server_code") = "A" Then
                XtraMessageBox.Show("Record " & grVwTransmit.GetRowCellValue(i, "c_member_allop") & " was inputed in CCM-WEB!")
                sw.Close()
                Exit Sub
            End If
            ' Every column except the last is written. Each value is trimmed, stripped of commas
            ' (Chr 44) and followed by a comma, so a line always ends in a comma; for example,
            ' "Smith, J" and "20A" become "Smith J,20A,".
            For x As Integer = 0 To grVwTransmit.Columns.Count - 2
                str12 = str12 & grVwTransmit.GetRowCellValue(i, grVwTransmit.Columns(x).FieldName).ToString.Trim.Replace(Chr(44), "") & Chr(44)
            Next
            sw.WriteLine(str12)
            str12 = ""
        Next
        ' The closing EOF line marks the end of the record list in the upload file.
        sw.WriteLine("EOF")
        sw.Close()

        ' This is the Boolean FileCopy taking the folder and "\file name", not the FileSystem one;
        ' a False result ends the method before the user is asked to transmit.
        If Not FileCopy(strDataTrans, "\" & strFileName) Then Exit Sub
        Dim str14 As String = XtraMessageBox.Show("File is ready for Transmission!!" & vbNewLine & "Do you want to Transmit the File now?", "CCM - " & Me.Text, MessageBoxButtons.YesNoCancel)
        ' The dialog result is held as text and matched against vbYes; DialogResult.Yes and
        ' MsgBoxResult.Yes are both 6. No or Cancel leave the upload file in place and do nothing
        ' more.
        Select Case str14
            Case vbYes
                Try
                    Dim arrError As New ArrayList
                    Dim strPCC12 As String
                    ' This parameter list goes to every Transmit_0x script. It has a header
                    ' section, then BEGIN and DETAIL sections separated by "#" lines, with each
                    ' value labelled.
                    With arrError
                        .Add("`ADD: Save")
                        .Add("#")
                        .Add("Parameter 1: " & strParam1)
                        .Add("Parameter 2: " & strParam2)
                        .Add("Parameter 3: " & strParam3)
                        .Add("PCN Code(1=20A, 2=20B,5=null): " & strPCCode1)
                        .Add("Plancare Code(1=HMOA, 3=HMOC): " & strPCCode2)
                        .Add("PCN Code 3: " & strPCCode3)
                        .Add("Transmission File Name: " & strFileName)
                        .Add("Server Name: " & strServer)
                        .Add("Message File Name: " & strMessageFile)
                        .Add("#")
                        .Add("BEGIN")
                        .Add("#")
                        .Add("DETAIL")
                        .Add("#")
                        .Add("Update Status(Y/N): " & strYN)
                        .Add("Option 1: " & strOption1)
                        .Add("Option 2: " & strOption2)
                        .Add("Option 3: " & strOption3)
                    End With

                    strPCC12 = ""

                    ' The script is chosen from the account type's display text; only one Case
                    ' below runs, so arrItem is filled at most once.
                    Dim strJVcode As String = leAcctType.Text
                    Select Case True
                        Case strJVcode = "20A"
                            ' 20A needs strPCCode1 "1" and strPCCode4 "3"; any other pairing is
                            ' refused with a message before any script runs.
                            If strPCCode1 = "1" And strPCCode4 = "3" Then
                                strPCC12 = Run_SQLCMD("Transmit_01", arrError, strServer, strDatabase, arrUserName(0), 1)
                            Else
                                Dim stra As DialogResult = XtraMessageBox.Show("Invalid Configuration for transmitting PCN HMO-A data!", "CCM - " & Text)
                                Exit Sub
                            End If

                        ' With strPCCode2 "1" and strPCCode5 "1", Transmit_02 runs. With
                        ' strPCCode2 "3", Transmit_03 runs unless the account type's EditValue is
                        ' 2; any other strPCCode2 value runs nothing.
                        Case strJVcode = "20Ari", strJVcode = "20Bri"
                            If strPCCode2 = "1" And strPCCode5 = "1" Then
                                strPCC12 = Run_SQLCMD("Transmit_02", arrError, strServer, strDatabase, arrUserName(0), 1)
                            ElseIf strPCCode2 = "3" Then
                                If leAcctType.EditValue = 2 Then
                                    Dim stra As DialogResult = XtraMessageBox.Show("Invalid Configuration for transmitting PCN HMO-C data!", "CCM - " & Text)
                                    Exit Sub
                                End If
                                strPCC12 = Run_SQLCMD("Transmit_03", arrError, strServer, strDatabase, arrUserName(0), 1)
                            End If
                        Case strJVcode = "Plancare", strJVcode = "PlancareC"
                            If strPCCode3 = "1" And strPCCode5 = "1" Then
                                ' Transmit_Log receives only the file name and message folder,
                                ' recording the transmission before the member package files are
                                ' copied.
                                arrItem.Add("`ADD: Save")
                                arrItem.Add("Transmission File Name: " & strFileName)
                                arrItem.Add("Message File Name: " & strMessageFile)
                                strPCC12 = Run_SQLCMD("Transmit_Log", arrItem, strServer, strDatabase, arrUserName(0), 1)
                                strPolTmpFileName = strHost & "\Package\"
                                Dim strMember As String = ""
                                ' Each ticked member needs five package files, File1_ to File5_
                                ' plus the member number plus .DAT. The first one that
                                ' TransferFile cannot deliver ends the method, so Transmit_04
                                ' never runs.
                                For intRow As Integer = 0 To grVwTransmit.RowCount - 1
                                    If grVwTransmit.GetRowCellValue(intRow, "CHECK") = 1 Then
                                        strMember = grVwTransmit.GetRowCellValue(intRow, "c_member_allop").ToString.Trim
                                        If Not TransferFile(strPolTmpFileName, "File1_" & strMember & ".DAT") Then Exit Sub
                                        If Not TransferFile(strPolTmpFileName, "File2_" & strMember & ".DAT") Then Exit Sub
                                        If Not TransferFile(strPolTmpFileName, "File3_" & strMember & ".DAT") Then Exit Sub
                                        If Not TransferFile(strPolTmpFileName, "File4_" & strMember & ".DAT") Then Exit Sub
                                        If Not TransferFile(strPolTmpFileName, "File5_" & strMember & ".DAT") Then Exit Sub
                                    End If
                                Next
                                strPCC12 = Run_SQLCMD("Transmit_04", arrError, strServer, strDatabase, arrUserName(0), 1)
                                strPolFileName = strMessageFile & "\MessageFile.txt"
                                strPolTmpFileName = strHost & "\Message.txt"
                                strLogFileName = "C:\Temp\Message.txt"
                            ElseIf strPCCode3 = "3" Then
                                ' A strPCCode3 of "3" runs Transmit_03, except when EditValue is
                                ' 4, which is refused.
                                If leAcctType.EditValue = 4 Then
                                    Dim stra As DialogResult = XtraMessageBox.Show("Invalid Configuration for transmitting Plancare data!", "CCM - " & Text)
                                    Exit Sub
                                End If
                                strPCC12 = Run_SQLCMD("Transmit_03", arrError, strServer, strDatabase, arrUserName(0), 1)
                            End If
                        Case strJVcode = "PlancareMOU"
                            ' PlancareMOU runs Transmit_05 for codes 1/3/1 (strPCCode2,
                            ' strPCCode3, strPCCode5). For codes 3/1 it logs the run and instead
                            ' stamps and forwards every .MSG file in the data folder.
                            If strPCCode2 = "1" And strPCCode3 = "3" And strPCCode5 = "1" Then
                                strPCC12 = Run_SQLCMD("Transmit_05", arrError, strServer, strDatabase, arrUserName(0), 1)
                            ElseIf strPCCode2 = "3" And strPCCode3 = "1" Then
                                arrItem.Add("`ADD: Save")
                                arrItem.Add("Transmission File Name: " & strFileName)
                                arrItem.Add("Message File Name: " & strMessageFile)
                                strPCC12 = Run_SQLCMD("Transmit_Log", arrItem, strServer, strDatabase, arrUserName(0), 1)
                                strPolFileName = strDataTrans & "\*.MSG"
                                strPolTmpFileName = strHost & "\Message.txt"
                                ' Dir with a pattern starts the enumeration, and each later Dir()
                                ' call returns the next match, until it returns "" when none
                                ' remain.
                                strTmp = Dir(strPolFileName, FileAttribute.Normal)
                                Do While strTmp <> ""
                                    strPolFileName = strDataTrans & "\" & strTmp
                                    strPolTmpFileName = strHost & "\Message\" & strTmp
                                    strLogFileName = "C:\Temp\" & strTmp
                                    ' Any earlier copy in C:\Temp is deleted first, because
                                    ' File.Copy without overwrite fails when the target exists.
                                    If File.Exists(strLogFileName) Then Kill(strLogFileName)
                                    File.Copy(strPolFileName, strLogFileName)
                                    intFileSize = GetFileSize(strLogFileName)
                                    ' A message with content gets "END" appended. An empty one is
                                    ' reopened for output and ends up holding just "END", so every
                                    ' forwarded file carries the marker.
                                    If intFileSize > 0 Then
                                        FileOpen(1, strLogFileName, OpenMode.Append)
                                        Print(1, "END")
                                        FileClose(1)
                                    Else
                                        FileOpen(1, strLogFileName, OpenMode.Output)
                                        Print(1, "END")
                                        FileClose(1)
                                    End If
                                    ' The stamped temp copy, not the original in the data folder,
                                    ' goes to the host Message folder under the same name.
                                    FileSystem.FileCopy(strLogFileName, strPolTmpFileName)
                                    strTmp = Dir()
                                Loop
                            End If
                        Case strJVcode = "PlancareHMO"
                            ' When strPCCode3 and strPCCode5 are both "1", the log and package
                            ' transfer run first. The chain below then picks the transmit script
                            ' and overwrites the log result; if no combination matches, the
                            ' Transmit_Log result is what gets checked.
                            If strPCCode3 = "1" And strPCCode5 = "1" Then
                                arrItem.Add("`ADD: Save")
                                arrItem.Add("Transmission File Name: " & strFileName)
                                arrItem.Add("Message File Name: " & strMessageFile)
                                strPCC12 = Run_SQLCMD("Transmit_Log", arrItem, strServer, strDatabase, arrUserName(0), 1)
                                strPolTmpFileName = strHost & "\Package\"
                                Dim strMember As String = ""
                                For intRow As Integer = 0 To grVwTransmit.RowCount - 1
                                    If grVwTransmit.GetRowCellValue(intRow, "CHECK") = 1 Then
                                        strMember = grVwTransmit.GetRowCellValue(intRow, "c_member_allop").ToString.Trim
                                        If Not TransferFile(strPolTmpFileName, "File1_" & strMember & ".DAT") Then Exit Sub
                                        If Not TransferFile(strPolTmpFileName, "File2_" & strMember & ".DAT") Then Exit Sub
                                        If Not TransferFile(strPolTmpFileName, "File3_" & strMember & ".DAT") Then Exit Sub
                                        If Not TransferFile(strPolTmpFileName, "File4_" & strMember & ".DAT") Then Exit Sub
                                        If Not TransferFile(strPolTmpFileName, "File5_" & strMember & ".DAT") Then Exit Sub
                                    End If
                                Next
                            End If
                            ' Flags in the order strPCCode1/2/3/5: 1/1/1/1 runs Transmit_06,
                            ' 3/1/1/1 runs Transmit_05, 1/3/3 runs Transmit_03, 1/1/3/1 runs
                            ' Transmit_02 and 1/3/1/1 runs Transmit_04.
                            If strPCCode1 = "1" And strPCCode2 = "1" And strPCCode3 = "1" And strPCCode5 = "1" Then
                                strPCC12 = Run_SQLCMD("Transmit_06", arrError, strServer, strDatabase, arrUserName(0), 1)
                                strPolFileName = strDataTrans & "\*.MSG"
                                strPolTmpFileName = strHost & "\Message.txt"
                                strLogFileName = "C:\Temp\Message.txt"
                            ElseIf strPCCode1 = "3" And strPCCode2 = "1" And strPCCode3 = "1" And strPCCode5 = "1" Then
                                strPCC12 = Run_SQLCMD("Transmit_05", arrError, strServer, strDatabase, arrUserName(0), 1)
                            ElseIf strPCCode1 = "1" And strPCCode2 = "3" And strPCCode3 = "3" Then
                                strPCC12 = Run_SQLCMD("Transmit_03", arrError, strServer, strDatabase, arrUserName(0), 1)
                            ElseIf strPCCode1 = "1" And strPCCode2 = "1" And strPCCode3 = "3" And strPCCode5 = "1" Then
                                strPCC12 = Run_SQLCMD("Transmit_02", arrError, strServer, strDatabase, arrUserName(0), 1)
                            ElseIf strPCCode1 = "1" And strPCCode2 = "3" And strPCCode3 = "1" And strPCCode5 = "1" Then
                                strPCC12 = Run_SQLCMD("Transmit_04", arrError, strServer, strDatabase, arrUserName(0), 1)
                            End If

                    End Select
                    ' The script result carries its status in the first two characters and the
                    ' message in the rest, so "OKTransmitted" shows "Transmitted". A result still
                    ' empty because no branch ran raises an exception here, which the Catch below
                    ' reports.
                    If strPCC12.Substring(0, 2) <> "OK" Then
                        Dim strx As DialogResult = XtraMessageBox.Show(strPCC12.Substring(2), "CCM - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    Dim strx1 As DialogResult = XtraMessageBox.Show(strPCC12.Substring(2), "CCM - " & Me.Text, MessageBoxButtons.OK)
                    ' After the success message, the grid is reloaded through the search handler
                    ' and the JV transfer button is enabled.
                    cmdSearch_Click(sender, e)
                    cmdJvTransfer.Enabled = True
                    ' Ticked rows are flagged "A", so saving them again is stopped by the
                    ' server-code check in the write loop.
                    For c = 0 To grVwTransmit.RowCount - 1
                        If grVwTransmit.GetRowCellValue(c, "CHECK") = 1 Then
                            Me.grVwTransmit.SetRowCellValue(c, "c_server_code", "A")
                        End If
                    Next
                Catch ex As Exception
                    ' Any exception from the scripts, file copies or result parsing is reported
                    ' through the utility error dialog; nothing is rolled back.
                    clsUtility.SndMessageWithErr_v2(ex, Me)
                End Try
        End Select
    End Sub
End Class
