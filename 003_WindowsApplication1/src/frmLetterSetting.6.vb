' Lets the user pick a firm and save that firm's letter templates and reference lists as per-firm
' files under gValue.LetterSampleFilePath. The firm lookup is filled once when its handle is
' created, and its value member is the firm ID, which GetFirmDetail uses as the file name
' everywhere. GetFirmDetail uses _IntBranchType to pick a folder, writes the paragraph and footer
' editors as RTF, and then rewrites four semicolon-delimited text files from the grids. Changing
' tabs points the single rich-edit toolbar at the editor on the visible page. Option Compare Text
' makes string comparisons in this file case-insensitive.
Option Compare Text
Imports System
Imports System.IO
Imports CCMService.Common
Imports DevExpress.XtraEditors
Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Chooses the template subfolder in GetFirmDetail, which is the only place in this file that
    ''' reads it.
    ''' </summary>
    Dim _IntBranchType As Integer
    ''' <summary>
    ''' Source of the firm-number string that is passed on to DataModule.GetLookUpDataNew to build
    ''' the lookup rows.
    ''' </summary>
    Dim _ObjClsLdmasterdetails As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' One toolbar shared by several editors; XtraTabControl1_SelectedPageChanged rebinds its
    ''' RichEditControl.
    ''' </summary>
    Friend WithEvents RichEditBarController1 As DevExpress.XtraRichEdit.UI.RichEditBarController
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl

    ''' <summary>
    ''' The load runs only while DataSource is Nothing, so a later handle recreation does not add
    ''' the columns a second time or re-query. Any exception goes to gValue.killError, and the
    ''' lookup is then left empty.
    ''' </summary>
    Private Sub leFirmName_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leFirmName.HandleCreated
        Dim strAllFirmnumber As String = ""
        Dim strCategory As String = ""
        Try
            If leFirmName.Properties.DataSource Is Nothing Then
                strAllFirmnumber = _ObjClsLdmasterdetails.getALLFirmnumber(gValue.gbytBranchNumber, 10, gValue.gCMSConn)
                With leFirmName.Properties
                    ' The ID column is added first, so it is Columns(0), which is hidden below;
                    ' the popup then shows only firm names.
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(cFirmID, 40, gValue.FRM_LETTERSETTING_HandleCreated1))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(cFirmName, 40, gValue.FRM_LETTERSETTING_HandleCreated2))
                    .DataSource = DataModule.GetLookUpDataNew(strAllFirmnumber, gValue.gLDMSConn, gValue.gDOSConn, gValue.glngBranchNumber(0), strCategory, gValue.gCMSConn).DefaultView
                    .DisplayMember = cFirmName
                    ' EditValue holds the firm ID and not the displayed name, so GetFirmDetail can
                    ' build file names from it directly.
                    .ValueMember = cFirmID
                    .Columns(0).Visible = False
                    .ShowPopupShadow = False
                    .BestFit()
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If
        Catch ex As Exception
            gValue.killError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the firm's files; it does not read them. It needs a firm selected, and the RTF
    ''' targets for the current branch type must already exist. If either target is missing, it
    ''' shows a message and exits before anything is written.
    ''' </summary>
    Private Sub GetFirmDetail()
        Dim strFirmID As String = ""
        Dim ParaFilepath As String = ""
        Dim FooterFilepath As String = ""
        Try
            ' If EditValue is Nothing, ToString throws, and the Catch block reports the error.
            If leFirmName.EditValue.ToString.Trim <> "" Then
                strFirmID = leFirmName.EditValue.ToString.Trim

                ' The branch type maps to a folder: 14 to BG, 15, 16, 22 and 24 to BP, 23 to BT,
                ' 17 to PL, 18 to MG, 20 to QRTY. For example, type 22 with firm ID F1 gives
                ' LetterSampleFilePath & "BP\Para\F1.rtf".
                Select Case _IntBranchType
                    Case 14
                        ParaFilepath = gValue.LetterSampleFilePath & "BG\Para\" & strFirmID & ".rtf"
                        If File.Exists(ParaFilepath) = False Then
                            Dim iMsg As DialogResult
                            iMsg = XtraMessageBox.Show("Error while sending " & ParaFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                            Exit Sub
                        End If
                        FooterFilepath = gValue.LetterSampleFilePath & "BG\Footer\" & strFirmID & ".rtf"
                        If File.Exists(FooterFilepath) = False Then
                            XtraMessageBox.Show("Error while sending " & FooterFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                            Exit Sub
                        End If
                    Case 15, 16, 22, 24
                        ParaFilepath = gValue.LetterSampleFilePath & "BP\Para\" & strFirmID & ".rtf"
                        If File.Exists(ParaFilepath) = False Then
                            Dim iMsg As DialogResult
                            iMsg = XtraMessageBox.Show("Error while sending " & ParaFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                            Exit Sub
                        End If
                        FooterFilepath = gValue.LetterSampleFilePath & "BP\Footer\" & strFirmID & ".rtf"
                        If File.Exists(FooterFilepath) = False Then
                            XtraMessageBox.Show("Error while sending " & FooterFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                            Exit Sub
                        End If
                    Case 23
                        ParaFilepath = gValue.LetterSampleFilePath & "BT\Para\" & strFirmID & ".rtf"
                        If File.Exists(ParaFilepath) = False Then
                            Dim iMsg As DialogResult
                            iMsg = XtraMessageBox.Show("Error while sending " & ParaFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                            Exit Sub
                        End If
                        FooterFilepath = gValue.LetterSampleFilePath & "BT\Footer\" & strFirmID & ".rtf"
                        If File.Exists(FooterFilepath) = False Then
                            XtraMessageBox.Show("Error while sending " & FooterFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                            Exit Sub
                        End If
                    Case 17
                        ParaFilepath = gValue.LetterSampleFilePath & "PL\Para\" & strFirmID & ".rtf"
                        If File.Exists(ParaFilepath) = False Then
                            XtraMessageBox.Show("Error while sending " & ParaFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                            Exit Sub
                        End If
                        FooterFilepath = gValue.LetterSampleFilePath & "PL\Footer\" & strFirmID & ".rtf"
                        If File.Exists(FooterFilepath) = False Then
                            Dim iMsg As DialogResult
                            iMsg = XtraMessageBox.Show("Error while sending " & FooterFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                            Exit Sub
                        End If
                    Case 18
                        ParaFilepath = gValue.LetterSampleFilePath & "MG\Para\" & strFirmID & ".rtf"
                        If File.Exists(ParaFilepath) = False Then
                            Dim iMsg As DialogResult
                            iMsg = XtraMessageBox.Show("Error while sending " & ParaFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                            Exit Sub
                        End If
                        FooterFilepath = gValue.LetterSampleFilePath & "MG\Footer\" & strFirmID & ".rtf"
                        If File.Exists(FooterFilepath) = False Then
                            XtraMessageBox.Show("Error while sending " & FooterFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                            Exit Sub
                        End If
                    Case 20
                        ParaFilepath = gValue.LetterSampleFilePath & "QRTY\Para\" & strFirmID & ".rtf"
                        If File.Exists(ParaFilepath) = False Then
                            XtraMessageBox.Show("Error while sending " & ParaFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                            Exit Sub
                        End If
                        FooterFilepath = gValue.LetterSampleFilePath & "QRTY\Footer\" & strFirmID & ".rtf"
                        If File.Exists(FooterFilepath) = False Then
                            XtraMessageBox.Show("Error while sending " & FooterFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                            Exit Sub
                        End If
                End Select
                ' Both documents are saved only after both existence checks pass, so a missing
                ' footer also leaves the paragraph file untouched. SaveDocument overwrites the
                ' existing RTF.
                rchtxtpara.SaveDocument(ParaFilepath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
                rchtxtFooter.SaveDocument(FooterFilepath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)

                Dim InfoFilepath As String = ""
                Dim wrStr As String
                ' The reference file must already exist. If it is missing, only a message is
                ' shown, and execution still goes on to the next files without an Exit Sub.
                InfoFilepath = gValue.LetterSampleFilePath & "UDI\RefInformation\" & strFirmID & ".txt"
                If File.Exists(InfoFilepath) = False Then
                    Dim iMsg As DialogResult
                    iMsg = XtraMessageBox.Show("Error while sending " & InfoFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                Else
                    ' The file is deleted first, so opening it with Append then starts an empty
                    ' file rather than adding to the old contents.
                    Kill(InfoFilepath)
                    FileOpen(1, InfoFilepath, OpenMode.Append)
                    ' Each compliance row becomes one line of five trimmed fields joined by
                    ' semicolons. For example, a row with Type A and the other fields B, C, D, E
                    ' gives "A;B;C;D;E". A Nothing cell makes ToString throw, and the Catch block
                    ' then closes file 1.
                    For i = 0 To grvwCompliance.RowCount - 1
                        wrStr = ""
                        wrStr = wrStr & grvwCompliance.GetRowCellValue(i, "Type").ToString.Trim & ";"
                        wrStr = wrStr & grvwCompliance.GetRowCellValue(i, "ProceedingCopyName").ToString.Trim & ";"
                        wrStr = wrStr & grvwCompliance.GetRowCellValue(i, "SCopyName").ToString.Trim & ";"
                        wrStr = wrStr & grvwCompliance.GetRowCellValue(i, "AnnexureExhibit").ToString.Trim & ";"
                        wrStr = wrStr & grvwCompliance.GetRowCellValue(i, "AnnexureDesc").ToString.Trim
                        Print(1, wrStr & vbCrLf)
                    Next

                    ' "#Done#" closes the list as the last line, after all the row lines.
                    Print(1, "#Done#" & vbCrLf)
                    ' File number 1 is reused by every block, so it must be closed here before the
                    ' next block opens it.
                    FileClose(1)
                End If
                ' Same delete-and-rewrite pattern, with four fields per row from grvwDP. A missing
                ' file again produces only a message.
                InfoFilepath = gValue.LetterSampleFilePath & "UDI\PriorCopyRejInfo\" & strFirmID & ".txt"
                If File.Exists(InfoFilepath) = False Then
                    Dim iMsg As DialogResult
                    iMsg = XtraMessageBox.Show("Error while sending " & InfoFilepath & " file or file does not exists", gValue.MsgHeader & Me.Text)
                Else
                    Kill(InfoFilepath)
                    FileOpen(1, InfoFilepath, OpenMode.Append)
                    For i = 0 To grvwDP.RowCount - 1
                        wrStr = ""
                        wrStr = wrStr & grvwDP.GetRowCellValue(i, "Type").ToString.Trim & ";"
                        wrStr = wrStr & grvwDP.GetRowCellValue(i, "Details").ToString.Trim & ";"
                        wrStr = wrStr & grvwDP.GetRowCellValue(i, "DPAnnexureExhibit").ToString.Trim & ";"
                        wrStr = wrStr & grvwDP.GetRowCellValue(i, "DPAnnexureDesc").ToString.Trim
                        Print(1, wrStr & vbCrLf)
                    Next

                    Print(1, "#Done#" & vbCrLf)
                    FileClose(1)
                End If
                ' Unlike the two files above, a missing link file is created empty without a
                ' message. Grid rows are written only when the file already existed, so the first
                ' save after creation leaves it empty.
                InfoFilepath = gValue.LetterSampleFilePath & "UDI\Link\" & strFirmID & ".txt"
                If File.Exists(InfoFilepath) = False Then
                    File.Create(InfoFilepath).Dispose()
                Else
                    Kill(InfoFilepath)
                    FileOpen(1, InfoFilepath, OpenMode.Append)
                    For i = 0 To grvwLinks.RowCount - 1
                        wrStr = ""
                        ' Lines start with a 1-based sequence number. For example, the first row
                        ' gives "1;name;location".
                        wrStr = wrStr & (i + 1).ToString & ";"
                        wrStr = wrStr & grvwLinks.GetRowCellValue(i, "strlinkname").ToString.Trim & ";"
                        ' This field is joined with & without ToString or Trim, so a Nothing cell
                        ' becomes an empty field and its surrounding spaces are kept.
                        wrStr = wrStr & grvwLinks.GetRowCellValue(i, "strlinklocation")
                        Print(1, wrStr & vbCrLf)
                    Next

                    Print(1, "#Done#" & vbCrLf)
                    FileClose(1)
                End If
                ' Written the same way as the link file, but each line holds only the strlinkname
                ' value from grvwSetting, with no separators.
                InfoFilepath = gValue.LetterSampleFilePath & "UDI\Setting\" & strFirmID & ".txt"
                If File.Exists(InfoFilepath) = False Then
                    File.Create(InfoFilepath).Dispose()
                Else
                    Kill(InfoFilepath)
                    FileOpen(1, InfoFilepath, OpenMode.Append)
                    For i = 0 To grvwSetting.RowCount - 1
                        wrStr = ""
                        wrStr = wrStr & grvwSetting.GetRowCellValue(i, "strlinkname")
                        Print(1, wrStr & vbCrLf)
                    Next

                    Print(1, "#Done#" & vbCrLf)
                    FileClose(1)
                End If
            End If
        Catch ex As Exception
            ' If a write fails partway through, file number 1 is released here, so a later save
            ' can open it again.
            FileClose(1)
            gValue.killError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Page indices 0, 1, 6 and 7 hold the paragraph, footer, email body and pcr body editors. Any
    ''' other page leaves the toolbar bound to the last editor that was selected.
    ''' </summary>
    Private Sub XtraTabControl1_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControl1.SelectedPageChanged
        Try
            If XtraTabControl1.SelectedTabPageIndex = 0 Then
                RichEditBarController1.RichEditControl = rchtxtpara
            ElseIf XtraTabControl1.SelectedTabPageIndex = 1 Then
                RichEditBarController1.RichEditControl = rchtxtFooter
            ElseIf XtraTabControl1.SelectedTabPageIndex = 6 Then
                RichEditBarController1.RichEditControl = rchtxtEmailBody
            ElseIf XtraTabControl1.SelectedTabPageIndex = 7 Then
                RichEditBarController1.RichEditControl = rchtxtpcrbody
            End If
        Catch ex As Exception
            gValue.killError(ex, Me)
        End Try
    End Sub
End Class
