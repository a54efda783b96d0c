' Runs a bulk import of a scanned data file and produces a sample-format CSV for the chosen bulk
' option. The import routine uses the combo text to pick a numeric code from objImportExceldata.
' It then picks one of several stored procedures and calls it through funGetDataSet. It passes the
' result to CompleteDataload through the shared objdata and strResultdata fields and clears them
' afterwards. The link handler writes the CSV to FilePathSampleformat, copies it to a path the
' user picks in the main form's dialog, deletes the first copy and opens the saved file. Option
' Compare Text makes every string equality test below case-insensitive.
Option Compare Text
Imports System.IO
Partial Public Class frmRgrBulkimpdata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Chooses the outer Select Case branch; only "GeneralAction - sampleformat" leads to an
    ''' import.
    ''' </summary>
    Private BulkDataFile As String
    ''' <summary>
    ''' Name of the scanned file, sent as the ScanFileName_ parameter.
    ''' </summary>
    Private strFileToRead As String
    ''' <summary>
    ''' Overwritten on each run with "Process Date " plus the current date in
    ''' objOTLConfig.DateFormat.
    ''' </summary>
    Private strInfo As String
    ''' <summary>
    ''' Source of the code-dependent value that becomes the single parameter value of each import
    ''' call.
    ''' </summary>
    Private objImportExceldata As TORVEDOR.clsImportExport

    Private Sub GODataloadingprocess()

        Dim strFilePath As String = ""
        Dim alParaName As ArrayList
        Dim alParaValue As ArrayList
        Dim dsImportExcel As New DataSet
        Dim strError As String = ""
        Dim strResult As String = ""
        Dim dtReportLog As New DataTable
        Dim objRspnsMgmt As New LDconnection
        Dim objImportExport As New LDconnection
        Dim objValue As Object = New Object
        Dim strTime As String = ""
        ' Format with an empty pattern gives the general date/time text. For a 19-character value
        ' such as "dd/MM/yyyy HH:mm:ss", strDate takes characters 1–10. strTM starts at character
        ' 12 and takes 19-10-4 = 5 characters, giving "HH:mm".
        strTime = Format(File.GetCreationTime(fileForProcessingBulk), "")
        Dim strDate As String = Mid(strTime, 1, 10)
        Dim strTM As String = Mid(strTime, 12, Len(strTime) - Len(strDate) - 4)
        strInfo = Format(Now, objOTLConfig.DateFormat)
        strInfo = "Process Date " & strInfo
        ' Any other BulkDataFile leaves strFilePath empty.
        Select Case BulkDataFile
            Case "GeneralAction - sampleformat"
                strFilePath = objOTLConfig.FilePathForPOSDataImport

            Case Else
        End Select

        alParaValue = New ArrayList
        dtReportLog = New DataTable
        alParaName = New ArrayList

        With alParaName
        Select Case BulkDataFile
            Case "GeneralAction - sampleformat"
                Dim dtUploadLog As DataTable

                ' Maps the option to a code: "New GIS data" gives 4, the survey/soil/invoice
                ' options give 5, "GISdataCollectiontool" gives 6 and anything else gives 2. With
                ' Option Compare Text, "soiltest REPORT" also gives 5.
                If cmbBulkOption.Text.Trim = "New GIS data" Then
                    strError = objImportExceldata.getRgrbulkimpdata(EmployeeCode, 4, "", OTLCode)
                ElseIf cmbBulkOption.Text.Trim = "Survey Report" Or cmbBulkOption.Text.Trim = "SoilTest report" Or cmbBulkOption.Text.Trim = "New_AutoforwardModule - for Invoice Submission" Then
                    strError = objImportExceldata.getRgrbulkimpdata(EmployeeCode, 5, "", OTLCode)
                ElseIf cmbBulkOption.Text.Trim = "GISdataCollectiontool" Then
                    strError = objImportExceldata.getRgrbulkimpdata(EmployeeCode, 6, "", OTLCode)
                Else
                    strError = objImportExceldata.getRgrbulkimpdata(EmployeeCode, 2, "", OTLCode)
                End If
                Try

                    ' These options go to RS_UploadScanData. Each name entry carries its value
                    ' after the underscore prefix, while alParaValue holds only the strError
                    ' value.
                    If cmbBulkOption.Text.Trim = "Survey Report Revised" Or
                        cmbBulkOption.Text.Trim = "Survey Report_KS7" Or
                        cmbBulkOption.Text.Trim = "Survey_New_Report_Revised_KS7" Or
                        cmbBulkOption.Text.Trim = "Survey_New_Report_Revised" Or
                        cmbBulkOption.Text.Trim = "BulkOption05" Or
                        cmbBulkOption.Text.Trim = "BulkOption06" Or
                        cmbBulkOption.Text.Trim = "BulkOption07" Or
                        cmbBulkOption.Text.Trim = "BulkOption08" Or
                        cmbBulkOption.Text.Trim = "BulkOption09" Or
                        cmbBulkOption.Text.Trim = "BulkOption10" Or
                        cmbBulkOption.Text.Trim = "BulkOption11" Or
                        cmbBulkOption.Text.Trim = "BulkOption12" Or
                        cmbBulkOption.Text.Trim = "BulkOption13" Or
                        cmbBulkOption.Text.Trim = "BulkOption14" Or
                        cmbBulkOption.Text.Trim = "BulkOption15" Or
                        cmbBulkOption.Text.Trim = "BulkOption16" Or
                        cmbBulkOption.Text.Trim = "BulkOption17" Or
                        cmbBulkOption.Text.Trim = "BulkOption18" Or
                        cmbBulkOption.Text.Trim = "GISdataCollectiontool" Or
                        cmbBulkOption.Text.Trim = "BulkOption20" Or
                        cmbBulkOption.Text.Trim = "BulkOption21" Or
                        cmbBulkOption.Text.Trim = "BulkOption22" Then

                        With alParaName
                            .Add("FilePath_")
                            .Add("ScanFileName_" & strFileToRead)
                            .Add("ScanFileToWrite_" & FilePathScanData)
                            .Add("BulkFileName_" & cmbBulkOption.Text.Trim)
                        End With
                        alParaValue.Add(strError)
                        dsImportExcel = funGetDataSet("RS_UploadScanData", alParaName, 1, alParaValue, strResult)

                    ElseIf cmbBulkOption.Text.Trim = "BulkOption26" Then
                        ' Settings slot 16 decides between two procedures. Only
                        ' BulkUploadProcedure1 gets the extra "FlagParam_0" entry.
                        If arrSettings(16) = "SettingValue" Then
                            With alParaName
                                .Add("FilePath_")
                                .Add("ScanFileName_" & strFileToRead)
                                .Add("ScanFileToWrite_" & FilePathScanData)
                                .Add("FlagParam_" & 0)
                            End With
                            alParaValue.Add(strError)
                            dsImportExcel = funGetDataSet("BulkUploadProcedure1", alParaName, 1, alParaValue, strResult)
                        Else
                            With alParaName
                                .Add("FilePath_")
                                .Add("ScanFileName_" & strFileToRead)
                                .Add("ScanFileToWrite_" & FilePathScanData)
                            End With
                            alParaValue.Add(strError)
                            dsImportExcel = funGetDataSet("RS_UploadScanDataNew", alParaName, 1, alParaValue, strResult)
                        End If

                    ElseIf cmbBulkOption.Text.Trim = "New_AutoforwardModule - for Invoice Submission" Then

                        With alParaName
                            .Add("FileParam_")
                            .Add("ScanFileName_" & strFileToRead)
                            .Add("WriteFileParam_" & FilePathScanData)
                            ' EditValue.ToString() throws when no firm is selected. The Catch
                            ' below then records the message and no procedure runs.
                            .Add("ppphid_" & lefirm.EditValue.ToString())
                            .Add("Particular_" & ParticularCode)
                        End With
                        alParaValue.Add(strError)
                        dsImportExcel = funGetDataSet("BulkUploadData", alParaName, 1, alParaValue, strResult)

                    ElseIf cmbBulkOption.Text.Trim = "BulkOption23" Or
                        cmbBulkOption.Text.Trim = "New GIS data" Or
                        cmbBulkOption.Text.Trim = "BulkOption24" Or
                        cmbBulkOption.Text.Trim = "SoilTest report" Or
                        cmbBulkOption.Text.Trim = "Survey Report" Or
                        cmbBulkOption.Text.Trim = "BulkOption25" Then

                        ' Same four parameters as the first group, but sent to
                        ' BulkUploadProcedure2. If no branch matches, dsImportExcel stays the
                        ' empty DataSet created at the top.
                        With alParaName
                            .Add("FilePath_")
                            .Add("ScanFileName_" & strFileToRead)
                            .Add("ScanFileToWrite_" & FilePathScanData)
                            .Add("BulkFileName_" & cmbBulkOption.Text.Trim)
                        End With
                        alParaValue.Add(strError)
                        dsImportExcel = funGetDataSet("BulkUploadProcedure2", alParaName, 1, alParaValue, strResult)
                    End If

                    objdata = dsImportExcel
                    strResultdata = strResult

                    ' Invoke is synchronous, so CompleteDataload reads objdata and strResultdata
                    ' before they are cleared below. When the method already runs on the UI
                    ' thread, this call is skipped.
                    If Me.InvokeRequired Then
                        Me.Invoke(New MethodInvoker(AddressOf CompleteDataload))
                    End If
                    alParaName.Clear()
                    alParaValue.Clear()
                    dsImportExcel.Dispose()
                    If dtUploadLog IsNot Nothing Then dtUploadLog.Dispose()
                    objdata = Nothing
                    strResultdata = Nothing

                Catch ex As Exception

                    ' On failure only the message is kept for the grid, and the clearing and
                    ' disposal steps above are skipped.
                    strExceptionGrid = ex.Message

                End Try

            Case Else
        End Select
        End With

    End Sub
    ''' <summary>
    ''' Builds the sample CSV for the current bulk option, lets the user save a copy and opens it.
    ''' </summary>
    Private Sub hylnkSampleFile_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
        Try

            Dim outputExcelFile As String = ""
            Dim outputLast As String = ""
            Dim strFilePath As String = ""
            Dim savedPath As String = ""
            Dim alParaName As New ArrayList
            outputExcelFile = "SampleformatFor_" & cmbBulkOption.Text.Trim & ".csv"
            Dim swFile As StreamWriter
            With alParaName
                .Add("reportName_")
                .Add("BulkFileName_" & cmbBulkOption.Text.Trim)
            End With
            ' The export result text loses its first two characters before being written. A result
            ' shorter than two characters makes Substring throw, which the Catch reports.
            outputLast = CStr(funExportToExcel("printReportLogData", alParaName, ConnectionString, DatabaseProvider, arrUserDetails(0), 1))
            outputLast = outputLast.Substring(2)
            ' The temporary copy always has the name "SampleformatFor_<option>.csv" under
            ' FilePathSampleformat.
            strFilePath = FilePathSampleformat & "\" & outputExcelFile

            If (File.Exists(strFilePath)) Then

                Select Case True
                    'If file delete before default writing mode causes file already exists exception
                End Select

                File.Delete(strFilePath)
            End If

            'Select Case writing mode as false override existing copy
            swFile = New StreamWriter(strFilePath, False)
            swFile.WriteLine(outputLast)
            swFile.Close()

            ' The dialog starts in FilePathScanData with the CSV name suggested. CheckFileExists
            ' is False so the user can type a new name.
            With My.Forms.frmMain.Cmdlg
                .Title = "GeneralAction - sampleformat"
                .InitialDirectory = FilePathScanData
                .FileName = outputExcelFile
                .CheckFileExists = False
                .CheckPathExists = True
                If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            End With

            ' A cancelled dialog or empty name leaves the temporary CSV in FilePathSampleformat.
            If My.Forms.frmMain.Cmdlg.FileName = "" Then
                Exit Sub
            End If

            ' Returns what user selected for saving/copying
            savedPath = My.Forms.frmMain.Cmdlg.FileName

            ' Check if user select file already exists
            If (File.Exists(savedPath)) Then File.Delete(savedPath)

            ' File.Copy without the overwrite flag throws if the target exists, which is why an
            ' existing target is deleted first.
            File.Copy(strFilePath, savedPath)

            'delete first file
            File.Delete(strFilePath)

            ' Opens the saved CSV with the application associated with its extension.
            System.Diagnostics.Process.Start(savedPath)


        Catch x As Exception
            ' Any failure in writing, copying or opening is reported to the user on this form.
            ShowErrorMessage(x, Me)
        End Try
    End Sub


End Class
