' Drives an export form over a DevExpress grid whose DataView source holds account rows: a text
' list of PAN numbers can tick matching rows, the ticked or all rows can be written to a delimited
' text file, and KRA documents for the rows in dt can be fetched from the service and packed into
' one archive per client and one outer archive. Option Compare Text makes every = and <> string
' test here case-insensitive, including the PAN match, the report-id check and the combo check.
' The import handler works through the shared openFD, SR and Line fields, the text export takes
' its column layout from lstrReportID and cmbckycoption, and the document export reads its rows
' from dt and its documents through objclsimportexport.
Option Compare Text

Imports System.IO
Imports System.Text
Imports CCMService.Entity
Imports DevExpress.XtraGrid
Imports System.Int32
Imports System.Object
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Compared with A1.C_Sngl in ExportgridtoText: when equal, each output line carries only two
    ''' columns.
    ''' </summary>
    Private lstrReportID As String
    Private strSourcefilename As String
    Private openFD As OpenFileDialog
    Private strFilename As String
    ''' <summary>
    ''' Line and SR are shared with the PAN import loop; Line is Nothing once the reader reaches end
    ''' of file.
    ''' </summary>
    Private Line As String
    Private SR As StreamReader

    ''' <summary>
    ''' Source rows for CIFGetKRADocs, which reads the account_id, clid, cid and clin_pan_no columns
    ''' from every row.
    ''' </summary>
    Private dt As DataTable
    Private objclsimportexport As TORVEDOR.clsImportExport

    ''' <summary>
    ''' Reads the chosen file one PAN per line and ticks every grid row whose PAN equals the trimmed
    ''' line. Lines that match no row are collected and shown in one message at the end.
    ''' </summary>
    Private Sub cmdImportPANList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImportPANList.Click
        Try
            If openFD.ShowDialog = DialogResult.OK Then

                Me.strFilename = openFD.FileName
                If openFD.FileName = "" Then Exit Sub
                Me.strSourcefilename = openFD.SafeFileName


                Dim cnt As Integer = 0
                Dim strText As String = ""
                Dim strerr As String = ""
                If File.Exists(Me.strFilename) Then

                    SR = File.OpenText(Me.strFilename)

                    Do
                        Line = SR.ReadLine
                        If Line Is Nothing Then Exit Do
                        cnt = 0
                        strText = Line.Trim
                        Dim datatbxls As DataTable
                        Dim xls As DataView

                        xls = TryCast(grVwMain.DataSource, DataView)
                        ' The view is copied to a table again for every input line, so the row
                        ' index cnt below runs over the rows as the view currently shows them.
                        datatbxls = xls.ToTable

                        For Each dr As DataRow In datatbxls.Rows
                            Dim strpan As String = dr(C_PNNO).ToString.Trim

                            ' Option Compare Text makes this match case-insensitive, so a line
                            ' "abcde1234f" ticks a row holding "ABCDE1234F".
                            If strpan = strText And strText <> Undefined Then
                                If cnt >= 0 Then
                                    ' cnt counts rows in the order of the table copied from the
                                    ' grid's DataView, and that count is mapped to the grid row
                                    ' handle.
                                    grVwMain.SetRowCellValue(grVwMain.GetRowHandle(cnt), CHK, 1)
                                End If
                            End If
                            cnt += 1
                        Next

                        ' cnt is reused here: LocateByValue returns the row handle of the first
                        ' match or a negative handle when no row holds the value, so only a
                        ' negative result marks the line as not found.
                        cnt = grVwMain.LocateByValue(C_PNNO, strText)

                        If cnt < 0 Then
                            strerr = strerr & strText & vbCrLf
                        End If

                    Loop While Not Line Is Nothing
                    SR.Close()
                    Dim strchk As String = Trim(strerr)
                    If strchk <> "" Then
                        Dim a As DialogResult = XtraMessageBox.Show("Numbers not found :" & strerr, Me.Text)

                    End If
                End If

            End If
        Finally
            openFD.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Writes grid rows to gstrAppPath plus strOutFileName in the system default ANSI encoding and
    ''' returns True on success. It returns False when no row is ticked or when writing fails, after
    ''' showing a message.
    ''' </summary>
    Private Function ExportgridtoText(ByVal strPath As String, ByVal strOutFileName As String) As Boolean
        Dim sb As New System.Text.StringBuilder
        ' The writer is opened before the Try, so every path through the Try, including the early
        ' Return False, reaches the Finally that disposes it.
        Dim SW As StreamWriter = New StreamWriter(gstrAppPath & strOutFileName, False, System.Text.Encoding.Default)
        Dim xls As Object = Nothing
        Try

            If ((chkSelectAll.Checked = False)) Then
                Dim dtm As DataTable
                Dim xls1 As DataView
                xls1 = TryCast(grVwMain.DataSource, DataView)
                dtm = xls1.ToTable
                ' Keeps only rows whose first column equals 1, the value the PAN import writes
                ' into CHK. Option Strict is off, so x(0) is resolved at run time on each DataRow.
                xls = dtm.Rows.Cast(Of Object).Where(Function(x) x(0) = 1).Select(Function(x) x).ToArray
                If xls.Length = 0 Then
                    Dim a As DialogResult = CMSG("There are not any rows select", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Dim bLGood As Boolean = grVwMain.Focus()
                    SW.Close()
                    Return False
                End If
            Else
                Dim dtm As DataTable
                Dim xls1 As DataView
                xls1 = TryCast(grVwMain.DataSource, DataView)
                dtm = xls1.ToTable
                ' With Select All checked, every row of the copied view is exported and the empty
                ' check is skipped.
                xls = dtm.Rows.Cast(Of DataRow)
            End If

            ' Every field is followed by A1.Col_Deli, so each line ends with one trailing
            ' delimiter; this branch writes only account id and modified date.
            If lstrReportID = A1.C_Sngl Then

                For Each item In xls
                    sb.Append(item(A1.AccountID) & A1.Col_Deli & item(A1.E_KRA_Modified_On) & A1.Col_Deli)

                    SW.WriteLine(sb.ToString())
                    sb.Clear()
                Next
            Else
                ' Combo left at SELECT_COMBO_VALUE adds the CKYC number as a fifth column; any
                ' other choice writes four columns.
                If cmbckycoption.Text.Trim = SELECT_COMBO_VALUE Then

                    For Each item In xls
                        sb.Append(item(A1.AccountID) & A1.Col_Deli)
                        sb.Append(item(A1.E_KRA_Modified_On) & A1.Col_Deli)
                        sb.Append(item(A1.Cid) & A1.Col_Deli)
                        sb.Append(item(A1.clin_pan_no) & A1.Col_Deli)
                        sb.Append(item(A1.E_ckyc_No) & A1.Col_Deli)

                        SW.WriteLine(sb.ToString())
                        sb.Clear()
                    Next
                Else
                    For Each item In xls
                        sb.Append(item(A1.AccountID) & A1.Col_Deli)
                        sb.Append(item(A1.E_KRA_Modified_On) & A1.Col_Deli)
                        sb.Append(item(A1.Cid) & A1.Col_Deli)
                        sb.Append(item(A1.clin_pan_no) & A1.Col_Deli)

                        SW.WriteLine(sb.ToString())
                        sb.Clear()
                    Next
                End If
            End If

            ' A1.QuotesChar is written as a last line after all rows.
            SW.WriteLine(A1.QuotesChar)
            SW.Close()
        Catch ex As Exception
            ' After the message, Finally still disposes the writer before False is returned.
            CMSG(ex, Me)
            Return False
        Finally
            sb = Nothing

            If Not SW Is Nothing Then SW.Dispose()
            SW = Nothing

        End Try
        Return True
    End Function
    ''' <summary>
    ''' Moves the file at lstrPath into lstrExportPath and, for each row of dt, writes that client's
    ''' document blobs into a folder named by clid and compresses it. It then compresses the whole
    ''' export folder and deletes it. Any exception closes the wait dialog and is reported.
    ''' </summary>
    Private Sub CIFGetKRADocs(ByVal lstrExportPath As String, ByVal lstrPath As String, ByVal lstrfilename As String, ByVal strFinYearCode As String)
        Dim waitDialog As DevExpress.Utils.WaitDialogForm
        waitDialog = New DevExpress.Utils.WaitDialogForm("Please wait...", "Generate kra docs ...")

        Try
        Dim dsDocument As String = ""
        Dim objar As New Archive
        If Not Directory.Exists(lstrExportPath) Then
            Dim di As DirectoryInfo = Directory.CreateDirectory(lstrExportPath)
        End If
        If (File.Exists(lstrPath)) Then
            ' File.Copy throws if the target already exists. This call sits inside the Try, so
            ' the Catch below disposes the wait dialog and reports the exception.
            File.Copy(lstrPath, lstrExportPath + "\" + lstrfilename)
            File.Delete(lstrPath)
        End If


            Dim lstrCifno As String = ""
            Dim dtDocs As New DataTable
            Dim lstrcat As String = ""
            Dim lstrcKycNo As String = ""
            Dim klstrcat As String = ""
            Dim plstrClientID As String = ""
            Dim lstrcid As String = ""
            Dim lstrclintpanno As String = ""
            Dim dtcifnos As DataTable
            dtcifnos = dt
            Dim lstrdocument As String = ""
            Dim lstrdocumentname As String = ""
            Dim strDestn As String
            For i As Integer = 0 To dtcifnos.Rows.Count - 1
                lstrCifno = dtcifnos.Rows(i)("account_id")
                plstrClientID = dtcifnos.Rows(i)("clid").ToString.Trim
                lstrcid = dtcifnos.Rows(i)("cid").ToString.Trim
                lstrclintpanno = dtcifnos.Rows(i)("clin_pan_no").ToString.Trim
                If Not Directory.Exists(lstrExportPath + "\" + plstrClientID) Then
                    Dim di1 As DirectoryInfo = Directory.CreateDirectory(lstrExportPath + "\" + plstrClientID)
                End If
                ' Mode 1 fetches documents by financial year, cid, account and PAN; lstrcat is
                ' always empty here.
                dsDocument = objclsimportexport.getkradocexportCKYC(TIMEOUTVALUE, 1, strFinYearCode, lstrcid, lstrCifno, lstrcat, lstrclintpanno, gstrClientIP)
                dtDocs = ConvertDataTable(dsDocument, gstrClientIP)
                For lint As Integer = 0 To dtDocs.Rows.Count - 1
                    lstrdocument = dtDocs.Rows(lint)(Scanning).ToString.Trim
                    ' A document named "PAN.pdf" for client C001 is written as C001_PAN.pdf inside
                    ' the C001 folder, with any Undefined text removed from the name.
                    lstrdocumentname = plstrClientID + "_" + Replace(dtDocs.Rows(lint)(ScanDocName).ToString.Trim, Undefined, "")
                    Dim mByte As Byte() = CType(dtDocs.Rows(lint)(Blobfile), Byte())
                    ' Create shortens an existing file. Each client folder is
                    ' deleted after it is compressed, so the next client starts with an empty
                    ' folder.
                    Dim fstr As New FileStream(lstrExportPath + "\" + plstrClientID + "\" + lstrdocumentname, FileMode.Create, FileAccess.ReadWrite)
                    fstr.Write(mByte, 0, mByte.Length)
                    fstr.Close()
                    fstr = Nothing
                Next
                ' Mode 2 is only a check by account id; the documents themselves come from the
                ' mode 3 call that follows when mode 2 returns rows.
                dsDocument = objclsimportexport.getkradocexportCKYC(TIMEOUTVALUE, 2, "", "", lstrCifno, "", "", gstrClientIP)
                dtDocs = ConvertDataTable(dsDocument, gstrClientIP)
                If Not IsNothing(dtDocs) Then
                    If dtDocs.Rows.Count > 0 Then
                        dsDocument = objclsimportexport.getkradocexportCKYC(TIMEOUTVALUE, 3, "", "", lstrCifno, "", "", gstrClientIP)
                        dtDocs = ConvertDataTable(dsDocument, gstrClientIP)
                        For lint As Integer = 0 To dtDocs.Rows.Count - 1
                            lstrdocument = dtDocs.Rows(lint)(Scanning).ToString.Trim
                            lstrdocumentname = plstrClientID + "_" + Replace(dtDocs.Rows(lint)(ScanDocName).ToString.Trim, Undefined, "")
                            Dim mByte As Byte() = CType(dtDocs.Rows(lint)(Blobfile), Byte())
                            Dim fstr As New FileStream(lstrExportPath + "\" + plstrClientID + "\" + lstrdocumentname, FileMode.Create, FileAccess.ReadWrite)
                            fstr.Write(mByte, 0, mByte.Length)
                            fstr.Close()
                            fstr = Nothing
                        Next
                    End If
                End If

                Dim strSource As String = lstrExportPath + "\" + plstrClientID

                ' The client archive is placed inside lstrExportPath, so the outer compression
                ' below packs every client archive and the moved file together.
                strDestn = lstrExportPath + "\" + plstrClientID + Rar_FileExtn
                CompressFile(strSource, strDestn, plstrClientID)
                If Directory.Exists(lstrExportPath + "\" + plstrClientID) Then
                    Directory.Delete(lstrExportPath + "\" + plstrClientID, True)
                End If
            Next
            Dim strsour As String = lstrExportPath
            ' The outer destination is the folder path with the extension appended, so it lies
            ' beside the folder, and the folder can be deleted once compression returns.
            strDestn = lstrExportPath + Rar_FileExtn
            ' The archive name is the upper-cased file name with the zip_extension text taken out.
            Dim lstrfilename2 As String = UCase(lstrfilename).Replace(zip_extension, "")
            CompressFile(strsour, strDestn, lstrfilename2)

            If Directory.Exists(lstrExportPath) Then
                Directory.Delete(lstrExportPath, True)
            End If
            waitDialog.Dispose()
        Catch ex As Exception
            waitDialog.Dispose()
            CMSG(ex, Me)
        End Try
    End Sub

    Private Sub chkkramodified_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkkramodified.CheckedChanged
        ' Date criteria are disabled only when the box is checked and gobjParams(16) differs from
        ' A1.C_Sngl; in every other case they stay enabled.
        If chkkramodified.Checked = True And gobjParams(16) <> A1.C_Sngl Then
            cmbDateCriteria.Enabled = False
        Else
            cmbDateCriteria.Enabled = True
        End If
    End Sub

    Private Sub cmbckycoption_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cmbckycoption.Validating
        ' Any validation of the CKYC combo enables Select All, whatever value was chosen.
        chkSelectAll.Enabled = True
    End Sub
End Class
