' Lets the user pick a source file, prepare it with Create_Excel, then send it to a database
' import routine and review the outcome in a grid. cmbOption picks the path: index 0 prepares the
' one chosen file, while indices 1 and 2 prepare every file in that file's folder and also send a
' modified-date flag. The chosen file name is kept in strFileName, so cmdFile must run before
' cmdImport or the sample-file link if they are to send a name. The import and the sample CSV
' request both return text whose first two characters are a status code, with "00" meaning
' success. Option Compare Text makes this file's string comparisons case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR

Public Class frmImportCkycData
    Dim CL_MID As LDToolBar
    Dim dttemp As DataTable
    ''' <summary>
    ''' Set only by the Exit button after the user confirms; until then the FormClosing handler
    ''' cancels every close, so that button is the only way to leave the form.
    ''' </summary>
    Dim frmClosing As Boolean
    Dim CL_COMN As New LDcommonFunctions
    Dim CL_conn As New LDconnection
    Dim DeleteButtonCititem As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim thrd As Threading.Thread
    Dim strEntityType_id As String = ""
    Dim strEntityType_desc As String = ""
    ''' <summary>
    ''' Short name of the file picked in cmdFile_Click; both the import and the sample-file request
    ''' send it as P_FILENAME.
    ''' </summary>
    Dim strFileName As String
    Dim strImportPath As String
    Dim strEntity_mid As String
    ''' <summary>
    ''' Folder of the picked file; for options 1 and 2 every file in it is prepared.
    ''' </summary>
    Dim FileNameSplit As String
    Dim strTemplatePath As String = ""
    Dim strHolder As String = ""
    Dim ds As DataSet
    Dim strCellRange As String = ""
    Dim grDt As New DataSet
    Dim strSheetName As String = ""
    Dim strCnh As Integer = 0
    Dim strPrv As Integer = 0
    Dim formState As Boolean = False

    Dim clscl As New clsImportExport

    Private Sub frmImport_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If frmClosing = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            ErrorMsge(ex, Me)
        End Try
    End Sub
    Private Sub frmImport_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            Dim clar As New ArrayList
            Dim Dt As DataTable = New DataTable()
            Dim strWayFile As String = ""
            Dim strTitle As String = ""
            CL_COMN.LD_DisableCloseButton(Me.Handle)
            Me.AutoSize = False
            Me.KeyPreview = True
            Me.Top = 0 : Me.Left = 0 : Me.MaximizeBox = False
            ' An empty or "0" company path means the base CKYC folder alone; otherwise the company
            ' path becomes a subfolder, e.g. base "D:\CKYC/" and "12" give "D:\CKYC\12\", because
            ' only trailing forward slashes are trimmed before the backslash is added.
            If strComPath.Trim() = "" Or strComPath = "0" Then
                strTemplatePath = Trim(strCKYCpath)
            Else
                strTemplatePath = Trim(strCKYCpath).TrimEnd("/") + "\" + strComPath.Trim() + "\"
            End If
            ' Every combo starts on its first item, and the record-count labels stay blank until
            ' an import fills them.
            cmbOption.SelectedIndex = 0
            cmbHolder.SelectedIndex = 0
            cmbRecordIDField.SelectedIndex = 0
            lblTrecno.Text = ""
            lblTSRecno.Text = ""
        Catch ex As Exception
            ErrorMsge(ex, Me)
        End Try
    End Sub
    Private Sub mnuItmExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            If XtraMessageBox.Show("Closing Entityuploadedfield...", glb_APPNAME & " " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                ' Setting the flag before Close lets the FormClosing handler allow this close; the
                ' main menu's import item is enabled again and the shared connection is closed
                ' last.
                frmClosing = True
                formState = True
                frmMain.mnuimpckycdata.Enabled = True
                Me.Close()
                Me.Dispose(formState)
                objConn.gcConn.Close()
            End If
        Catch ex As Exception
            ErrorMsge(ex, Me)
        End Try
    End Sub
    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        Try
            If frmMain.Cmdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' A blank path after OK ends the handler without preparing anything.
                If frmMain.Cmdlg.FileName = "" Then : Exit Sub : End If
                If cmbOption.SelectedIndex = 0 Then
                    strFileName = frmMain.Cmdlg.SafeFileName
                    strImportPath = frmMain.Cmdlg.FileName
                    If strFileName = "" Then : Exit Sub : End If
                    Dim datalayout As String
                    ' Entry 16 of gstrDataLayout picks the page orientation; with Option Compare
                    ' Text a lowercase "l" also gives Landscape.
                    If gstrDataLayout(16) = "L" Then
                        datalayout = "Landscape"
                    Else
                        datalayout = "Portrait"
                    End If

                    ' A blank company path is passed as 0, otherwise it goes through CInt, so a
                    ' non-numeric value throws and is reported by ErrorMsge. A False result is
                    ' taken to mean the file is open elsewhere or not importable, and the handler
                    ' stops.
                    If Create_Excel(strImportPath, strCKYCpath, Nothing, Nothing, If(strComPath.Trim() = "", 0, CInt(strComPath)), datalayout) = False Then
                        LD_Message("Please close the Document or import excel file.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                        Exit Sub
                    End If
                ElseIf cmbOption.SelectedIndex = 1 Or cmbOption.SelectedIndex = 2 Then
                    strFileName = frmMain.Cmdlg.SafeFileName

                    If strFileName = "" Then : Exit Sub : End If
                    strImportPath = frmMain.Cmdlg.FileName
                    ' The folder is the directory part of the full path, for example
                    ' "C:\Sign\a.jpg" gives "C:\Sign".
                    FileNameSplit = IO.Path.GetDirectoryName(strImportPath)
                    Dim datalayout As String
                    If gstrDataLayout(16) = "L" Then
                        datalayout = "Landscape"
                    Else
                        datalayout = "Portrait"
                    End If

                    ' Every file in the folder is prepared, not just the chosen one; the loop
                    ' stops at the first failure, and files prepared before it stay prepared.
                    For Each foundFile As String In System.IO.Directory.GetFiles(FileNameSplit)
                        If Create_Excel(foundFile, strCKYCpath, Nothing, Nothing, If(strComPath.Trim() = "", 0, CInt(strComPath)), datalayout) = False Then
                            Dim ldresult As DialogResult = LD_Message("Please close the Document or import excel file.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                            Exit Sub
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ErrorMsge(ex, Me)
        End Try
    End Sub

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Try
            Dim CL_PRO = ""
            Dim al As ArrayList
            Dim alPara As ArrayList

            Dim exp_ds1 As DataSet = New DataSet
            Dim spcount1 As String = ""
            Dim popup_msg1 As String = ""
            Dim dt1 As DataTable = New DataTable()
            CL_PRO = M_IMPORTDT_CKYCDOC
            ' The grid is emptied before the question is asked, so a cancelled or failed import
            ' leaves no earlier results on screen.
            grConMain.DataSource = Nothing
            grVwMain.Columns.Clear()
            alPara = New ArrayList
            dt1 = New DataTable()
            al = New ArrayList
            'Add values into arraylist...

            Dim ldAns1 As String = CStr(XtraMessageBox.Show("Import Data into LDS databases. Are you sure?", glb_APPNAME & " " & Me.Text, MessageBoxButtons.YesNoCancel))

            ' Only a Yes answer runs the import; No and Cancel fall through to clearing the
            ' parameter list.
            If ldAns1 = vbYes Then
                If cmbOption.SelectedIndex = 0 Then
                    ' Mode 1 here, and mode 2 for options 1 and 2, select what getimportckycdata
                    ' builds; its result is the only entry in alPara.
                    popup_msg1 = clscl.getimportckycdata(objConn, 1, cmbRecordIDField.Text, glblDtFormat)
                    alPara.Add(popup_msg1)
                    ' al holds the routine name followed by NAME~value pairs. P_IDTYPE is the
                    ' first letter of the record ID field, e.g. ROWID sends R and HOLDERDATA sends
                    ' H, and an empty field makes Substring throw. P_IDENTIFICATION~1 marks a real
                    ' import, where the sample link sends 2.
                    With al
                        .Add("P_IMPORTEXPORT")
                        .Add("P_FILENAME~" & strFileName)
                        .Add("P_HOLDER~" & cmbHolder.Text.Trim())
                        .Add("P_IDTYPE~" & cmbRecordIDField.Text.Trim().Substring(0, 1))
                        .Add("P_IDENTIFICATION~1")
                    End With
                    exp_ds1 = LD_GetRecords(M_Import_Export_Data_DT_CKYC, al, 1, alPara, spcount1)
                ElseIf cmbOption.SelectedIndex = 1 Or cmbOption.SelectedIndex = 2 Then
                    popup_msg1 = clscl.getimportckycdata(objConn, 2, cmbRecordIDField.Text, glblDtFormat)
                    alPara.Add(popup_msg1)
                    With al
                        .Add("P_IMPORTEXPORT")
                        .Add("P_FILENAME~" & strFileName)
                        .Add("P_IDTYPE~" & cmbRecordIDField.Text.Trim().Substring(0, 1))
                        .Add("P_IDENTIFICATION~1")
                        ' The modified-date checkbox is only visible for these options, and its
                        ' state is sent as Y or N.
                        .Add("P_MODIFIEDDATE~" & IIf(chkModified.Checked = True, "Y", "N"))
                    End With
                    exp_ds1 = LD_GetRecords(M_Import_Export_Data_Sign_CKYC, al, 1, alPara, spcount1)
                End If

                ' The first two characters of spcount1 are a status code; any other code shows the
                ' remaining text and stops, leaving the grid empty.
                If (spcount1.Substring(0, 2) <> "00") Then
                    Dim ldresult As DialogResult = XtraMessageBox.Show(spcount1.Substring(2), glb_APPNAME & " " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' On success the rest is split on CRLF into a message and two counts: "00Done"
                ' CRLF "120" CRLF "118" shows Done and sets the labels to 120 and 118. Fewer than
                ' three lines throw and go to ErrorMsge.
                Dim strName As String() = Split(spcount1.Substring(2), vbCrLf, -1, CompareMethod.Text)
                Dim ldresult12 As DialogResult = XtraMessageBox.Show(strName(0), glb_APPNAME & " " & Me.Text, MessageBoxButtons.OK)
                lblTrecno.Text = strName(1)
                lblTSRecno.Text = strName(2)
                ' Only the first returned table is shown.
                grConMain.DataSource = exp_ds1.Tables(0)
            End If
            al.Clear()
        Catch ex As Exception
            ErrorMsge(ex, Me)
        End Try
    End Sub

    Private Sub HyperLinkEdit1_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
        Dim al As ArrayList
        Dim csvFilename As String
        al = New ArrayList

        ' Builds the same parameters as the import but with P_IDENTIFICATION~2, so the routine
        ' returns sample CSV text instead of importing.
        If cmbOption.SelectedIndex = 0 Then
            With al
                .Add("P_IMPORTEXPORT")
                .Add("P_FILENAME~" & strFileName)
                .Add("P_HOLDER~" & cmbHolder.Text.Trim())
                .Add("P_IDTYPE~" & cmbRecordIDField.Text.Trim().Substring(0, 1))
                .Add("P_IDENTIFICATION~2")
            End With

            csvFilename = LD_GetCsvFile(M_Import_Export_Data_DT_CKYC, al, gcConnAccess, gstrExportPara, garrExportPara(0), 1)
        ElseIf cmbOption.SelectedIndex = 1 Or cmbOption.SelectedIndex = 2 Then
            With al
                .Add("P_IMPORTEXPORT")
                .Add("P_FILENAME~" & strFileName)
                .Add("P_IDTYPE~" & cmbRecordIDField.Text.Trim().Substring(0, 1))
                .Add("P_IDENTIFICATION~2")
                .Add("P_MODIFIEDDATE~" & IIf(chkModified.Checked = True, "Y", "N"))
            End With

            csvFilename = LD_GetCsvFile(M_Import_Export_Data_Sign_CKYC, al, gcConnAccess, gstrExportPara, garrExportPara(0), 1)
        End If

        ' A "00" prefix means success. The CSV text after it is written to the system path under
        ' the option's text plus _DefaultData.csv, replacing any earlier copy, and the file is
        ' then opened with the shell's default program for .csv files.
        If csvFilename.Substring(0, 2) = "00" Then : Dim file As String = String.Empty
            Dim strfile As String = cmbOption.Text.Trim() + "_DefaultData.csv"
            Dim exl As String = csvFilename.Substring(2)

            file = gstrSysPath + "\" + strfile

            Try
                If System.IO.File.Exists(file) = True Then
                    System.IO.File.Delete(file)
                End If
                Dim sr As IO.StreamWriter = New IO.StreamWriter(file, False)
                sr.WriteLine(exl)
                sr.Close()

                Dim p As Process = Process.Start(file)
            Catch ex As Exception
                ErrorMsge(ex, Me)
            End Try
        End If
        al.Clear()
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        ' Export runs only when the grid has rows, so nothing happens before a successful import.
        If grVwMain.RowCount > 0 Then
            Try
                LD_ExportToExcel(grVwMain, Me, True, Nothing, Nothing, False, False, False)
            Catch ex As Exception
                ErrorMsge(ex, Me)
            End Try
        End If
    End Sub

    Private Sub cmbOption_Validated(sender As Object, e As EventArgs) Handles cmbOption.Validated
        ' The list is rebuilt on each validation so MODIFIEDDATE is never added twice; the first
        ' three entries are shared by all options.
        cmbRecordIDField.Properties.Items.Clear()
        Dim rwId = cmbRecordIDField.Properties.Items.Add("ROWID")
        cmbRecordIDField.Properties.Items.Add("LD_IMPORTEXPORTID")
        Dim ldcic = cmbRecordIDField.Properties.Items.Add("HOLDERDATA")
        If cmbOption.SelectedIndex = 0 Then
            cmbRecordIDField.SelectedIndex = 0
            ' The modified-date checkbox is hidden for option 0 because that import never sends
            ' P_MODIFIEDDATE.
            chkModified.Visible = False
        ElseIf cmbOption.SelectedIndex = 1 Or cmbOption.SelectedIndex = 2 Then
            Dim modify = cmbRecordIDField.Properties.Items.Add("MODIFIEDDATE")
            ' For options 1 and 2, entry 16 of gstrDataLayout equal to "O" preselects MODIFIEDDATE
            ' by its text; otherwise ROWID, the first item, is chosen.
            If gstrDataLayout(16) = "O" Then
                cmbRecordIDField.Text = "MODIFIEDDATE"
            Else
                cmbRecordIDField.SelectedIndex = 0
            End If
            chkModified.Visible = True
        End If
    End Sub
End Class
