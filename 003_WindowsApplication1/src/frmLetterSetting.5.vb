' Lets the user pick a firm and then fills this form's rich-text editors and grids from that
' firm's files in the "@Genrate" folder under g_strAppPath. When the firm lookup closes,
' leFirmName_Closed uses m_intformflag to choose a configuration file and an RTF file, checks that
' both exist, and loads them into the two editors. It then refreshes the grids. DisplayCompliance,
' DisplayDP and DisplayLinks each read a comma-separated, code page 1252 text file line by line
' and write one grid row per data line, stopping at end of file or at a line starting with "=".
' m_intformflag must be set before the lookup closes, because it decides which files load and
' which setting rows can be edited.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit

Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Private Variables & Objects "

    ''' <summary>
    ''' Mode code for the form. leFirmName_Closed switches on it to pick the file pair (14,
    ''' 15/16/22/24, 17, 18, 20, 23), and grvwSetting_ShowingEditor uses the value 16 to lock rows.
    ''' </summary>
    Private m_intformflag As Integer

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Fills grvwLinks from "&lt;firm&gt;CONFIGF.Cfg". Each data line writes the next row's
    ''' activation flag and link name. Lines starting with "/" are skipped as remarks, and a line
    ''' starting with "=" ends the list.
    ''' </summary>
    Private Sub DisplayLinks()
        Try
            Dim intCount As Int32 = 0
            Dim strLine As String = ""
            Dim strFirmName As String = ""
            Dim strFileName As String = ""
            ' A blank firm name leaves the path unset, so the existence check below fails and the
            ' user sees the missing-file message instead of an empty grid.
            If leFirmName.EditValue.ToString.Trim <> "" Then
                strFirmName = leFirmName.EditValue.ToString.Trim
                strFileName = g_strAppPath + "\@Genrate\" + strFirmName + "CONFIGF.Cfg"
            End If
            If File.Exists(strFileName) = False Then
                Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Configuration File do not exist " & strFileName & ".", "Error in " + Me.Text)
                Exit Sub
            End If
            Using objStreamReader As New StreamReader(strFileName, System.Text.Encoding.GetEncoding(1252)) 'read ANSI format files
            ' The loop ends on either of two conditions: ReadLine returns Nothing at end of file,
            ' or a line begins with "=". Text after a "=" line is never read.
            Do
                strLine = objStreamReader.ReadLine
                If strLine Is Nothing Then
                    Exit Do
                End If
                If strLine.Substring(0, 1) = "=" Then
                    Exit Do
                ElseIf strLine.Substring(0, 1) = "/" Then
                    'do nothing
                Else
                    If strLine Is Nothing = False Then
                        ' The first field is not used. For example, "x,1,Home" sets cActivate to 1
                        ' and cNameOfLink to "Home" in the current row.
                        Dim strDetails() As String = strLine.Split(","c) 'splitting each line
                        ' Comparing the string field with the integer 1 makes VB convert the field
                        ' to a number, so "01" also counts as active. Any other numeric value
                        ' writes 0.
                        If strDetails(1).ToString = 1 Then
                            grvwLinks.SetRowCellValue(intCount, "cActivate", 1)
                        Else
                            grvwLinks.SetRowCellValue(intCount, "cActivate", 0)
                        End If
                        grvwLinks.SetRowCellValue(intCount, "cNameOfLink", strDetails(2).ToString)
                        ' The row handle equals the number of data lines read so far. Remark lines
                        ' do not advance it, so the third data line fills row 2 whatever remarks
                        ' come before it.
                        intCount = intCount + 1
                    End If
                End If
            Loop Until strLine Is Nothing
            objStreamReader.Close()
            End Using

        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills grvwCompliance from "&lt;firm&gt;COMPF.Cfg", one row per line until end of file or a
    ''' "=" line. Each line supplies a label, an ID, a separator character and an optional suffix
    ''' label.
    ''' </summary>
    Private Sub DisplayCompliance()
        Try
            Dim intCount As Int32 = 0
            Dim strLine As String = ""
            Dim strFirmName As String = ""
            Dim strFileName As String = String.Empty
            If leFirmName.EditValue.ToString.Trim <> "" Then
                strFirmName = leFirmName.EditValue.ToString.Trim
                strFileName = g_strAppPath + "\@Genrate\" + strFirmName + "COMPF.Cfg"
            End If
            If File.Exists(strFileName) = False Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Configuration File do not exist " & strFileName & ".", "Error in " + Me.Text)
                Exit Sub
            End If
            Using objStreamReader As New StreamReader(strFileName, System.Text.Encoding.GetEncoding(1252)) 'read ANSI format files

            Do
                strLine = objStreamReader.ReadLine
                If strLine Is Nothing Then
                    Exit Do
                End If
                ' Unlike DisplayLinks, this reader has no "/" remark check, so every line before
                ' the terminator becomes a row.
                If strLine.Substring(0, 1) = "=" Then
                    Exit Do
                Else
                    If strLine Is Nothing = False Then
                        Dim strDetails() As String = strLine.Split(","c)
                        With grvwCompliance
                            ' A leading code of 1, 2 or 3 shifts every field one place right.
                            ' "2,Ref,123,-,X" fills label "Ref", ID "123", separator "-" and
                            ' suffix "X". The uncoded line "Ref,123,-,X" fills the same cells from
                            ' fields 0 to 3.
                            If strDetails(0) = "1" Or strDetails(0) = "2" Or strDetails(0) = "3" Then
                                .SetRowCellValue(intCount, "cGCIDLabel", strDetails(1))
                                .SetRowCellValue(intCount, "cGCID", strDetails(2))
                                .SetRowCellValue(intCount, "cCharacterInBetween", strDetails(3))
                                ' In the coded layout the suffix is written only when the line has
                                ' exactly five fields. With four fields the suffix cell is left as
                                ' it was.
                                If strDetails.Length = 5 Then
                                    .SetRowCellValue(intCount, "cGCIDSurfixStringLabel", strDetails(4))
                                End If
                            Else
                                .SetRowCellValue(intCount, "cGCIDLabel", strDetails(0))
                                .SetRowCellValue(intCount, "cGCID", strDetails(1))
                                .SetRowCellValue(intCount, "cCharacterInBetween", strDetails(2))
                                .SetRowCellValue(intCount, "cGCIDSurfixStringLabel", strDetails(3))
                            End If
                        End With
                        ' One row per data line, in file order, starting at handle 0.
                        intCount = intCount + 1
                    End If
                End If
            Loop Until strLine Is Nothing
            objStreamReader.Close()
            End Using
        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills grvwDP from "&lt;firm&gt;DPF.Cfg", one row per line until end of file or a "=" line.
    ''' Each row gets a prefix image, a DPID and a command.
    ''' </summary>
    Private Sub DisplayDP()
        Try
            Dim intCount As Int32 = 0
            Dim strLine As String = ""
            Dim strFirmName As String = ""
            Dim strFileName As String = String.Empty
            If leFirmName.EditValue.ToString.Trim <> "" Then
                strFirmName = leFirmName.EditValue.ToString.Trim
                strFileName = g_strAppPath + "\@Genrate\" + strFirmName + "DPF.Cfg"
            End If
            If File.Exists(strFileName) = False Then
                Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Configuration File do not exist " & strFileName & ".", "Error in " + Me.Text)
                Exit Sub
            End If
            Using objStreamReader As New StreamReader(strFileName, System.Text.Encoding.GetEncoding(1252)) 'read ANSI format files
            Do
                strLine = objStreamReader.ReadLine
                If strLine Is Nothing Then
                    Exit Do
                End If
                If strLine.Substring(0, 1) = "=" Then
                    Exit Do
                Else
                    If strLine Is Nothing = False Then
                        Dim strDetails() As String = strLine.Split(","c)
                        With grvwDP

                            ' Codes 1 to 4 mark the coded layout. "3,img,55,cmd" fills prefix
                            ' image "img", DPID "55" and command "cmd". An uncoded "img,55,cmd"
                            ' reads the same three values from fields 0 to 2.
                            If strDetails(0) = "1" Or strDetails(0) = "2" Or strDetails(0) = "3" Or strDetails(0) = "4" Then
                                .SetRowCellValue(intCount, "cPrefixImage", strDetails(1))
                                .SetRowCellValue(intCount, "cDPID", strDetails(2))
                                ' The coded layout writes the command only when exactly four
                                ' fields are present. "3,img,55" sets just the image and the DPID.
                                If strDetails.Length = 4 Then
                                    .SetRowCellValue(intCount, "cdpidcommand", strDetails(3))
                                End If
                            Else
                                .SetRowCellValue(intCount, "cPrefixImage", strDetails(0))
                                .SetRowCellValue(intCount, "cDPID", strDetails(1))
                                .SetRowCellValue(intCount, "cdpidcommand", strDetails(2))
                            End If
                        End With
                        intCount = intCount + 1
                    End If
                End If
            Loop Until strLine Is Nothing
            objStreamReader.Close()
            End Using

        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try
    End Sub
#End Region

#Region " Private Events "

    ''' <summary>
    ''' Cancelling here stops the grid from opening an editor, so the focused cell becomes read-only
    ''' for that attempt.
    ''' </summary>
    Private Sub grvwSetting_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grvwSetting.ShowingEditor
        Try
            If m_intformflag = 16 Then

                ' Only in mode 16, row handles 6 through 19 inclusive (14 rows) cannot be edited.
                ' Every other row and mode edits normally.
                Select Case grvwSetting.FocusedRowHandle
                    Case 6 To 19
                        e.Cancel = True

                End Select

            End If
        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs MenuAndLinkView on each click of the firm lookup, before any firm is chosen.
    ''' </summary>
    Private Sub leFirmName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leFirmName.Click
        Call MenuAndLinkView()
    End Sub
    ''' <summary>
    ''' Reacts to the firm lookup closing. It loads that firm's mode-specific configuration and RTF
    ''' files into the editors and then refreshes the grids and settings.
    ''' </summary>
    Private Sub leFirmName_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles leFirmName.Closed
        Dim strFirmName As String = ""
        Dim strFileName As String = ""
        Dim strAppPath As String = ""
        Try
            If leFirmName.EditValue.ToString.Trim <> "" Then
                ' Each mode names its own .Cfg file and RTF file. Both must exist; otherwise the
                ' user is told which path is missing and the handler returns before anything loads
                ' or refreshes.
                Select Case m_intformflag
                    Case 14
                        strFileName = g_strAppPath + "\@Genrate\" + leFirmName.EditValue.ToString.Trim + "RGF.Cfg"
                        If File.Exists(strFileName) = False Then
                            Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Configuration File do not exist " & strFileName & ".", "Error in " + Me.Text)
                            Exit Sub
                        End If
                        strAppPath = g_strAppPath + "\@Genrate\" + leFirmName.EditValue.ToString.Trim + "RGF1.rtf"
                        If File.Exists(strAppPath) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("File do not exist " & strAppPath & ".", "Error in " + Me.Text)
                            Exit Sub
                        End If
                    ' These four modes share the same pair of files, UCCF.Cfg and FF1.rtf.
                    Case 15, 16, 22, 24
                        strFileName = g_strAppPath + "\@Genrate\" + leFirmName.EditValue.ToString.Trim + "UCCF.Cfg"
                        If File.Exists(strFileName) = False Then
                            Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Configuration File do not exist " & strFileName & ".", "Error in " + Me.Text)
                            Exit Sub
                        End If
                        strAppPath = g_strAppPath + "\@Genrate\" + leFirmName.EditValue.ToString.Trim + "FF1.rtf"
                        If File.Exists(strAppPath) = False Then
                            Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("File do not exist " & strAppPath & ".", "Error in " + Me.Text)
                            Exit Sub
                        End If
                    Case 23
                        strFileName = g_strAppPath + "\@Genrate\" + leFirmName.EditValue.ToString.Trim + "MHF.Cfg"
                        If File.Exists(strFileName) = False Then
                            Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Configuration File do not exist " & strFileName & ".", "Error in " + Me.Text)
                            Exit Sub
                        End If
                        strAppPath = g_strAppPath + "\@Genrate\" + leFirmName.EditValue.ToString.Trim + "MHF1.rtf"
                        If File.Exists(strAppPath) = False Then
                            Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("File do not exist " & strAppPath & ".", "Error in " + Me.Text)
                            Exit Sub
                        End If
                    Case 17
                        strFileName = g_strAppPath + "\@Genrate\" + leFirmName.EditValue.ToString.Trim + "RMA.Cfg"
                        If File.Exists(strFileName) = False Then
                            Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Configuration File do not exist " & strFileName & ".", "Error in " + Me.Text)
                            Exit Sub
                        End If
                        strAppPath = g_strAppPath + "\@Genrate\" + leFirmName.EditValue.ToString.Trim + "RMAF.rtf"
                        If File.Exists(strAppPath) = False Then
                            Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("File do not exist " & strAppPath & ".", "Error in " + Me.Text)
                            Exit Sub
                        End If
                    Case 18
                        strFileName = g_strAppPath + "\@Genrate\" + leFirmName.EditValue.ToString.Trim + "DPL.Cfg"
                        If File.Exists(strFileName) = False Then
                            Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Configuration File do not exist " & strFileName & ".", "Error in " + Me.Text)
                            Exit Sub
                        End If
                        strAppPath = g_strAppPath + "\@Genrate\" + leFirmName.EditValue.ToString.Trim + "DPF1.rtf"
                        If File.Exists(strAppPath) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("File do not exist " & strAppPath & ".", "Error in " + Me.Text)
                            Exit Sub
                        End If
                    Case 20
                        strFileName = g_strAppPath + "\@Genrate\" + leFirmName.EditValue.ToString.Trim + "HLF.Cfg"
                        If File.Exists(strFileName) = False Then
                            Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Configuration File do not exist " & strFileName & ".", "Error in " + Me.Text)
                            Exit Sub
                        End If
                        strAppPath = g_strAppPath + "\@Genrate\" + leFirmName.EditValue.ToString.Trim + "HLCF1.rtf"
                        If File.Exists(strAppPath) = False Then
                            Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("File do not exist " & strAppPath & ".", "Error in " + Me.Text)
                            Exit Sub
                        End If
                End Select
                ' The chosen .Cfg file is loaded into rchtxtpara as RTF, and the RTF file goes
                ' into rchtxtFooter. A mode with no matching Case leaves both paths unset when
                ' these loads run.
                rchtxtpara.LoadDocument(strFileName, DocumentFormat.Rtf)
                Dim blnLoaded As Boolean = rchtxtFooter.LoadDocument(strAppPath, DocumentFormat.Rtf)
            End If


            ' These refreshes run even when the firm name is blank. Each Display routine builds
            ' and checks its own path, so a blank firm gives one missing-file message per routine.
            ' An early Exit Sub above skips all four.
            Call DisplayCompliance()
            Call DisplayDP()
            Call DisplayLinks()
            Call DisplaySetting()
        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try
    End Sub


#End Region

End Class
