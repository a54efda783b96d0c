' Part of a report form that moves stored images between database query results, files and
' reports. showRpt writes the logo from the first result row to a file under PARAM_OBJ.path,
' restores the report watermark from that file, deletes it and shows the preview. saveRptImages
' writes each non-null logo into files under the pathtemp temp folder. callBatchFileInset copies
' files from the pathtemp folder into a folder under PARAM_OBJ.path, zips that folder, sends it,
' and inserts each image named in arlImages. Every query takes the same path: when strdb is "0", a
' quote and a fresh Rnd value are appended and the text is encrypted before GetFromRecordSet2 runs
' it.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraReports.UI

Partial Public Class frmComRptLet
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds image names that callBatchFileInset reads. Each name is joined to the temp folder
    ''' path, so the list must be filled before that method runs.
    ''' </summary>
    Dim arlImages As ArrayList

    Private Sub showRpt(ByVal rpt As DevExpress.XtraReports.UI.XtraReport, ByVal decFlg As Integer)
        Try
            Dim dt As New DataTable
            Dim strSQL = ""
            Dim strKey = ""
            ' Opening in Create mode and closing at once leaves an empty file. The later
            ' OpenOrCreate write then holds only the new logo bytes, with no old bytes left after
            ' them.
            Dim fs As System.IO.FileStream = New System.IO.FileStream(PARAM_OBJ.path & Decrypt("660", "CCMPASSWORD"), IO.FileMode.Create, IO.FileAccess.Write)
            fs.Close()
            strSQL = ""
            strSQL = Decrypt("6708", "CCMPASSWORD")
            If PARAM_OBJ.strdb = "0" Then
                'string value, string strServer,string strDb,string strITUser ,string strKey, string strDBMS
                PARAM_OBJ.rndValue = Rnd()

                ' PARAM_OBJ.rndValue is overwritten on each query, so it keeps only the value from
                ' the most recent call.
                strSQL = strSQL + "'" + PARAM_OBJ.rndValue
                Logger.WriteLog(LogCategory.DEBUG, "Before encrypt in run Report : " + strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, Decrypt("6741", "CCMPASSWORD"))
                Logger.WriteLog(LogCategory.DEBUG, "Encrypted strSQL : " + strSQL)

            End If
            '--- 0 in Case of ERP
            '-- 1 in Case of ZENSATRO DB
            dt = GetFromRecordSet2(strSQL, PARAM_OBJ.strServer, PARAM_OBJ.strDbName, PARAM_OBJ.strITUser(0), strKey, PARAM_OBJ.strdb)

            If dt.Rows.Count > 0 Then
                ' Only row 0 is read. When there are no rows or the logo is null, the watermark is
                ' left unchanged and the preview still opens.
                If Not IsDBNull(dt.Rows(0)("Logo")) Then
                    Dim Buffer1 As Byte() = dt.Rows(0)("Logo")
                    fs = New System.IO.FileStream(PARAM_OBJ.path & Decrypt("660", "CCMPASSWORD"), IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
                    fs.Write(Buffer1, 0, Buffer1.Length)
                    fs.Close()
                    Dim imageFile As String = PARAM_OBJ.path & Decrypt("660", "CCMPASSWORD")
                    ' The watermark is loaded with RestoreFromXml, so the stored Logo bytes must
                    ' be watermark XML for this call to succeed.
                    CType(rpt.Watermark, DevExpress.XtraPrinting.Drawing.Watermark).RestoreFromXml(PARAM_OBJ.path & Decrypt("660", "CCMPASSWORD"))
                    If IO.File.Exists(imageFile) Then
                        ' The file is removed once the watermark is in memory, so no logo file
                        ' stays on disk after the preview.
                        Kill(imageFile)
                    End If

                End If
            End If

            rpt.ShowPreview()
            rpt = Nothing
        Catch ex As Exception
            ' Any failure, including file or query errors, goes to ErrorMsg with this form, and
            ' the preview is not shown.
            ErrorMsg(ex, Me)
        End Try
    End Sub
    Private Sub saveRptImages()

        Try

            Dim di As New IO.DirectoryInfo(PARAM_OBJ.pathtemp & Decrypt("327", "CCMPASSWORD"))
            ' DirectoryInfo.Create does nothing when the folder already exists, so repeated calls
            ' are harmless.
            di.Create()
            ' This replaces all attributes with Hidden alone, and any other attributes on the
            ' folder are dropped.
            di.Attributes = IO.FileAttributes.Hidden

            Dim dtblWQ As New DataTable

            Dim strSQL As String = ""
            Dim strKey As String = ""
            Dim strName As String = ""
            strSQL = ""
            strSQL = Decrypt("6725", "CCMPASSWORD")
            If PARAM_OBJ.strdb = "0" Then
                'string value, string strServer,string strDb,string strITUser ,string strKey, string strDBMS
                PARAM_OBJ.rndValue = Rnd()

                strSQL = strSQL + "'" + PARAM_OBJ.rndValue
                Logger.WriteLog(LogCategory.DEBUG, "Before encrypt in run Report : " + strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, Decrypt("6741", "CCMPASSWORD"))
                Logger.WriteLog(LogCategory.DEBUG, "Encrypted strSQL : " + strSQL)

            End If
            '--- 0 in Case of ERP
            '-- 1 in Case of ZENSATRO DB
            dtblWQ = GetFromRecordSet2(strSQL, PARAM_OBJ.strServer, PARAM_OBJ.strDbName, PARAM_OBJ.strITUser(0), strKey, PARAM_OBJ.strdb)

            If dtblWQ.Rows.Count > 0 Then
                Dim fs As System.IO.FileStream
                For i As Integer = 0 To dtblWQ.Rows.Count - 1
                    If Not IsDBNull(dtblWQ.Rows(i)("Logo")) Then
                        strName = dtblWQ.Rows(i)(Decrypt("964", "CCMPASSWORD"))
                        ' A name such as "..\x.png" would resolve outside the temp folder. Such
                        ' rows are skipped, and their logos are not written.
                        If Not IsInsideFolder(PARAM_OBJ.pathtemp & "\temp\", PARAM_OBJ.pathtemp & "\temp\" & strName) Then
                            Continue For
                        End If
                        Dim Buffer1 As Byte() = dtblWQ.Rows(i)("Logo")
                        ' The file is truncated here and then reopened for writing, so a shorter
                        ' new image never keeps the tail of an older file.
                        fs = New System.IO.FileStream(PARAM_OBJ.pathtemp & "\temp\" & strName, IO.FileMode.Create, IO.FileAccess.Write)
                        fs.Close()
                        fs = New System.IO.FileStream(PARAM_OBJ.pathtemp & "\temp\" & strName, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
                        fs.Write(Buffer1, 0, Buffer1.Length)
                        fs.Close()
                    End If
                Next
            End If

        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub
    Private Sub callBatchFileInset()
        Dim strKey As String = ""
        Dim dt As New DataTable
        Dim strName As String = ""
        Dim fnm As String = String.Empty
        Try
            Dim strTemp As String = PARAM_OBJ.pathtemp & Decrypt("327", "CCMPASSWORD")

            Dim strfileName As String = PARAM_OBJ.path & Decrypt("1042", "CCMPASSWORD")

            If System.IO.Directory.Exists(strfileName) = False Then
                Dim dir As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(strfileName)
            End If

            ' If this folder is missing, GetFiles throws and the whole method ends in the Catch
            ' block.
            Dim fileEntries As String() = System.IO.Directory.GetFiles(strTemp)

            For i = 0 To fileEntries.Length - 1
                ' File.Copy without its overwrite argument throws when the target exists, so any
                ' existing copy is deleted first.
                If System.IO.File.Exists(strfileName & Decrypt("66655", "CCMPASSWORD") & System.IO.Path.GetFileName(fileEntries(i))) Then
                    System.IO.File.Delete(strfileName & Decrypt("66655", "CCMPASSWORD") & System.IO.Path.GetFileName(fileEntries(i)))
                End If
                System.IO.File.Copy(fileEntries(i), strfileName & Decrypt("66655", "CCMPASSWORD") & System.IO.Path.GetFileName(fileEntries(i)))
            Next

            Dim zip As New Chilkat.Zip()

            Dim success As Boolean

            success = zip.UnlockComponent(Decrypt("1009", "CCMPASSWORD"))
            ' If unlocking fails, the error text is shown and the method returns before any zip,
            ' send or image insert happens.
            If (success <> True) Then
                MsgBox(zip.LastErrorText)
                Exit Sub
            End If

            Dim bAppend As Boolean = False

            Dim bNewZip As Boolean = zip.NewZip(PARAM_OBJ.path & Decrypt("22", "CCMPASSWORD"))

            bAppend = zip.AppendOneFileOrDir(PARAM_OBJ.path & Decrypt("1042", "CCMPASSWORD"), False)


            ' The archive is written only here, after the copied folder has been appended.
            bAppend = zip.WriteZipAndClose()

            Dim bl As Boolean = SendMessageToClinet(PARAM_OBJ.path, Decrypt("441", "CCMPASSWORD"))
            removeRptImages()

            dt = Nothing
            strKey = Nothing
            Dim strSQL As String = ""
            Dim strJobID As Integer = 0

            strSQL = Decrypt("619", "CCMPASSWORD")
            If PARAM_OBJ.strdb = "0" Then
                'string value, string strServer,string strDb,string strITUser ,string strKey, string strDBMS
                PARAM_OBJ.rndValue = Rnd()

                strSQL = strSQL + "'" + PARAM_OBJ.rndValue
                Logger.WriteLog(LogCategory.DEBUG, "Before encrypt in run Report : " + strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, Decrypt("6741", "CCMPASSWORD"))
                Logger.WriteLog(LogCategory.DEBUG, "Encrypted strSQL : " + strSQL)

            End If
            '--- 0 in Case of ERP
            '-- 1 in Case of ZENSATRO DB
            dt = GetFromRecordSet2(strSQL, PARAM_OBJ.strServer, PARAM_OBJ.strDbName, PARAM_OBJ.strITUser(0), strKey, PARAM_OBJ.strdb)

            ' The second query, which yields strJobID, runs only when the first query returns at
            ' least one row. Otherwise strJobID stays 0.
            If dt.Rows.Count > 0 Then
                strSQL = Decrypt("1087", "CCMPASSWORD")
                If PARAM_OBJ.strdb = "0" Then
                    'string value, string strServer,string strDb,string strITUser ,string strKey, string strDBMS
                    PARAM_OBJ.rndValue = Rnd()

                    strSQL = strSQL + "'" + PARAM_OBJ.rndValue
                    Logger.WriteLog(LogCategory.DEBUG, "Before encrypt in run Report : " + strSQL)
                    strSQL = CommonCryptoEngine.EncryptSql(strSQL, Decrypt("6741", "CCMPASSWORD"))
                    Logger.WriteLog(LogCategory.DEBUG, "Encrypted strSQL : " + strSQL)

                End If
                '--- 0 in Case of ERP
                '-- 1 in Case of ZENSATRO DB
                strJobID = GetSigleOutPut(strSQL, PARAM_OBJ.strdb)
            End If

            ' A null arlImages throws here, and the error is reported through ErrorMsg.
            For i = 0 To arlImages.Count - 1
                strName = arlImages(i)
                fnm = PARAM_OBJ.pathtemp & "\temp\" & strName
                ' An image is inserted only if its path stays inside the temp folder and the file
                ' exists. Other names are passed over quietly.
                If IsInsideFolder(PARAM_OBJ.pathtemp & "\temp\", fnm) AndAlso IO.File.Exists(fnm) = True Then

                    ' The image name is placed between two fixed SQL fragments, and InsertImage
                    ' then reads the file from fnm.
                    strSQL = Decrypt("1093", "CCMPASSWORD") & strName & Decrypt("655", "CCMPASSWORD")

                    Dim strOutPut As String = InsertImage(strSQL, Decrypt("110", "CCMPASSWORD"), fnm)

                End If

            Next

        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    Private Function IsInsideFolder(ByVal baseFolder As String, ByVal filePath As String) As Boolean
        ' The base path is normalized to end in exactly one separator. For example, "C:\t\temp"
        ' and "C:\t\temp\" both become "C:\t\temp\", so a sibling such as "C:\t\tempX\a.png" does
        ' not match.
        Dim basePath As String = IO.Path.GetFullPath(baseFolder).TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
        Dim fullPath As String = IO.Path.GetFullPath(filePath)
        ' GetFullPath resolves ".." first, so "C:\t\temp\..\x.png" becomes "C:\t\x.png" and fails.
        ' The length check rejects the base folder itself, and the match ignores case.
        Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) AndAlso fullPath.Length > basePath.Length
    End Function

End Class
