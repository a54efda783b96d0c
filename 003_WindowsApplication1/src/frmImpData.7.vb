' Imports one batch of vouchers through a chain of remote calls, then saves the result locally.
' ImportBatchVouchersData first reads the batch's dpcode and the auto-process settings, storing
' the settings in the drop_ fields. It then calls three services through frmMain.CallUrl in a
' fixed order, because the response data from the first POST becomes the prefix of the key for the
' two later GETs. The last call returns a base64 archive, which is written, unzipped and checked
' before SaveImportData runs. IsPathInsideFolder guards both paths derived from the server's file
' name before anything is written.
Option Compare Text
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports CCMService.Common
Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These settings are overwritten only when the settings lookup returns a row; otherwise they
    ''' keep whatever a previous call left.
    ''' </summary>
    Dim drop_ldcusermanualurl As String
    Dim drop_ldcuserpwd As String
    Dim drop_ldcusername As String
    Dim drop_Ldccmpwd As String
    Dim drop_Ldccmuid As String
    Dim drop_serviceurl As String
    Dim drop_usermanualurl As String
    Dim drop_livestateserviceurl As String
    Dim drop_livestatemanualurl As String
    Dim ObjCImpExp As TORVEDOR.clsImportExport
    Dim ObjMasClientSet As TORVEDOR.clsMasterClientsetting
#Region "Public function for Batch voucher import"

    ''' <summary>
    ''' Returns an error text on most failures, but returns Nothing on success and on the two
    ''' failures that show a message box first, so callers cannot treat Nothing as success alone.
    ''' </summary>
    Public Function ImportBatchVouchersData() As String
        Try
            If lebatchno.Text = "" Then
                Return "Select Batch No"
            End If

            Dim strResponse As String = ""
            Dim strResponse_dpcode As String = ""

            Dim dt27 As New DataTable

            Dim clientid As String = ""
            Dim strdpcode As String = ""
            Dim batchvouchersresult As String = String.Empty

            ' String.Replace is ordinal and case-sensitive even under Option Compare Text, so
            ' "123-BATCH" gives "123" but "123-batch" is kept whole.
            Dim batchno As String = lebatchno.Text.Replace("-BATCH", "")

            ' If no row comes back, strdpcode stays empty and the later path becomes
            ' "Voucherdpcode//dpcode.xml".
            strResponse = ObjCImpExp.getImportcdslResponse(gstrClientID, 2, "", lebatchno.Text, gServerType)
            dt27 = clsFun.ConvertXMLToDatatable(strResponse, gServerType)

            If Not dt27 Is Nothing AndAlso dt27.Rows.Count > 0 Then
                strdpcode = dt27.Rows(0)("dpcode").ToString.Trim
            End If

            strResponse = ""
            dt27 = New DataTable
            strResponse = ObjMasClientSet.getAutoprocesssetting(gstrClientID, 1, gServerType)
            dt27 = clsFun.ConvertXMLToDatatable(strResponse, gServerType)
            If Not dt27 Is Nothing AndAlso dt27.Rows.Count > 0 Then
                drop_ldcuserpwd = dt27.Rows(0)("ldcuserpwd").ToString.Trim
                drop_ldcusername = dt27.Rows(0)("ldcuserid").ToString.Trim
                drop_Ldccmpwd = dt27.Rows(0)("ccmpwd").ToString.Trim
                drop_Ldccmuid = dt27.Rows(0)("ccmuid").ToString.Trim
                drop_serviceurl = dt27.Rows(0)("serviceurl").ToString.Trim
                drop_usermanualurl = dt27.Rows(0)("ccmmanualurl").ToString.Trim
                drop_ldcusermanualurl = dt27.Rows(0)("ldcmanualurl").ToString.Trim
                drop_livestateserviceurl = dt27.Rows(0)("livestateserviceurl").ToString.Trim
                drop_livestatemanualurl = dt27.Rows(0)("livestatemanualurl").ToString.Trim
            End If

            Dim batchvouchersdataurl As String = "Voucherimportlogic_columnname"
            Dim strbatchvouchers As String = String.Empty

            ' The path built below uses ledpcode.Text from the form, not strdpcode from the
            ' server.
            Dim ServerUrlBatch As String = clsFun.EncryptSqlData(drop_Ldccmpwd, drop_Ldccmuid)

            Dim batchvouchersdatapath As String = "Batchvouchers/" + ledpcode.Text + "/" + drop_ldcusername + "/" + ServerUrlBatch + "/"
            Dim ServerUrl_pwdencryptBatch As String = clsFun.EncryptDecryptfile(batchvouchersdatapath)
            Dim ServerUserurlBatch As String = clsFun.EncryptSqlData(ServerUrl_pwdencryptBatch, drop_Ldccmuid)
            Dim ServerUrlKey As String = ServerUserurlBatch

            ' The response is wrapped in a Voucher element so the converter always receives a
            ' single root element.
            batchvouchersresult = "<Voucher>" + My.Forms.frmMain.CallUrl(drop_ldcusermanualurl, "", batchvouchersdatapath, "POST", ServerUrlKey) + "</Voucher>"

            Dim dtbatchvouchers As New DataTable
            dtbatchvouchers = clsFun.ConvertXMLToDatatable(batchvouchersresult)

            Dim batchvoucherserror As String = ""

            ' If the response has no Rcode column, the raw response text is returned inside the
            ' failure message.
            If dtbatchvouchers.Columns.Contains("Rcode") = True Then
                If UCase(dtbatchvouchers.Rows(0)("Rcode").ToString.Trim) = "S" Then
                    ' Resposedata, spelled as the column is, is kept and placed before "|" in the
                    ' key of both later calls.
                    strbatchvouchers = dtbatchvouchers.Rows(0)("Resposedata").ToString
                Else
                    batchvoucherserror = dtbatchvouchers.Rows(0)("Error").ToString
                    MessageBox.Show("Import Failed" + " " + batchvoucherserror)
                    Exit Function
                End If

            Else
                Return "Import Failed" + " " + batchvouchersresult

            End If

            Dim dpcodeerror As String = ""

            Dim dpcodepath As String = "Voucherdpcode/" & strdpcode & "/dpcode.xml"

            Dim dpcodeEncrypted As String = clsFun.EncryptDecryptfile(dpcodepath)
            Dim dpcode_Key As String = clsFun.EncryptSqlData(dpcodeEncrypted, drop_Ldccmuid)
            ServerUrlKey = strbatchvouchers & "|" & dpcode_Key

            batchvouchersresult = "<Voucher>" + My.Forms.frmMain.CallUrl(drop_livestateserviceurl, "", dpcodepath, "GET", ServerUrlKey) + "</Voucher>"
            Dim dt_dpcode As New DataTable
            dt_dpcode = clsFun.ConvertXMLToDatatable(batchvouchersresult)

            ' Only an "F" code with an Error column stops the import. An "F" without that column
            ' carries on, and a missing Rcode column throws into the outer Catch.
            If UCase(dt_dpcode.Rows(0)("Rcode").ToString.Trim) = "F" Then
                If dt_dpcode.Columns.Contains("Error") Then
                    dpcodeerror = dt_dpcode.Rows(0)("Error").ToString.Trim
                    DevExpress.XtraEditors.XtraMessageBox.Show("Error : " & dpcodeerror, Text)
                    Exit Function
                End If
            End If

            Dim Voucher_importlogic_columnname_url As String = "Voucher/" & batchvouchersdataurl & "/" & batchno.Replace("-BATCH", "") & "/-" & "/"
            Dim importlogicEncrypted As String = clsFun.EncryptDecryptfile(Voucher_importlogic_columnname_url)
            Dim importlogic_Key As String = clsFun.EncryptSqlData(importlogicEncrypted, drop_Ldccmuid)
            ServerUrlKey = strbatchvouchers & "|" & importlogic_Key

            Dim importlogicresult As String = "<Voucher>" + My.Forms.frmMain.CallUrl(drop_livestatemanualurl, "", Voucher_importlogic_columnname_url, "GET", ServerUrlKey) + "</Voucher>"
            Dim dt_dpcode_columnname As New DataTable
            dt_dpcode_columnname = clsFun.ConvertXMLToDatatable(importlogicresult)

            ' Option Compare Text makes this comparison case-insensitive, so "s" also passes.
            If dt_dpcode_columnname.Rows(0)("Rcode").ToString.Trim = "S" Then
                Dim strData As String = dt_dpcode_columnname.Rows(0)("Resposedata").ToString()

                ' Invalid base64 throws FormatException, which the outer Catch returns as its
                ' message.
                Dim arrayBytes() As Byte = Convert.FromBase64String(strData)
                Dim fileName As String = dt_dpcode_columnname.Rows(0)("Filename").ToString()
                Dim targetFolder As String = Report_Background_Colour_Path & "\"

                If (Not Directory.Exists(targetFolder)) Then
                    Dim dir As DirectoryInfo = Directory.CreateDirectory(targetFolder)
                End If
                Dim fullFileName As String = targetFolder & "\" & fileName
                ' The extraction folder is the archive name without "-BATCH", so "a-BATCH.zip"
                ' unzips into a folder named "a.zip" beside the archive.
                Dim backgroundcolour As String = targetFolder & "\" & fileName.Replace("-BATCH", "")
                ' Both paths are checked before the file is written. A Filename that resolves
                ' outside the folder, for example through "..", stops the import with nothing
                ' written.
                If Not IsPathInsideFolder(targetFolder, fullFileName) OrElse Not IsPathInsideFolder(targetFolder, backgroundcolour) Then
                    Return "Import Failed" + " " + fileName
                End If
                File.WriteAllBytes(fullFileName, arrayBytes)
                If (Not Directory.Exists(backgroundcolour)) Then
                    Dim dirs As DirectoryInfo = Directory.CreateDirectory(backgroundcolour)
                End If


                Logger.WriteLog(LogCategory.CDSL, "instatementprocespath" & fullFileName)
                Logger.WriteLog(LogCategory.CDSL, "instatementbackgroundcolour_path" & backgroundcolour)
                Dim fz As New CCMService.Entity.Archive
                Dim ret As Boolean = fz.UnZipToDirectory(fullFileName, backgroundcolour, CCMService.Entity.Archive.OverWrite.Always)
                fz = Nothing

                Dim filename_backcolour() As String = Directory.GetFiles(backgroundcolour, "*.xml")

                Dim fname As String = ""
                Dim fulbackcoulef As String = ""

                ' Only the first XML file returned is used. With none, fname stays empty, the path
                ' ends in a separator and the File.Exists check fails.
                For Each strfile As String In filename_backcolour
                    fname = Path.GetFileName(strfile)

                    Exit For
                Next
                fulbackcoulef = backgroundcolour & "\" & fname

                If Not File.Exists(fulbackcoulef) Then
                    Return "File Not Exist"
                End If

                If Not clsFun.Encryptproccessdata(backgroundcolour, fname) Then
                    Return "Please Give Proper Value"
                End If

                Dim htPara As New ArrayList
                Dim htPara4 As New ArrayList
                Dim ds4 As New DataSet

                Dim result_importname As String = ""

                Dim batchresponse As String = ""
                Dim dtgrid As New DataTable
                batchresponse = ObjCImpExp.setImportgriddata(gstrClientID, 9)

                ' Each entry is a parameter name joined directly to its value, for example
                ' "@a_FileName" with "v.xml" giving "@a_FileNamev.xml".
                With htPara
                    .Add("ID")
                    .Add("@a_Mode" & ledpcode.EditValue)
                    .Add("@a_FileName" & fname)
                    .Add("@a_ClientId" & gProClientID)
                End With

                ' The trailing "^" comes before the "@a_sequal|value" pair that the Oracle branch
                ' appends.
                htPara4.Add(batchresponse + "^")

                Try
                    If gServerType = "ORACLE" Then
                        ' Four random bytes are shifted right by 8 to keep 24 bits, then divided
                        ' by 2^24, giving a value in [0, 1). For example, 0x80000000 gives
                        ' 8388608, then 0.5, stored as "0.5".
                        Dim seqBytes(3) As Byte
                        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                            rng.GetBytes(seqBytes)
                        End Using
                        gSequalValue = CStr(CSng((BitConverter.ToUInt32(seqBytes, 0) >> 8) / 16777216.0))
                        htPara4(0) &= "@a_sequal|" & gSequalValue
                        Logger.WriteLog(LogCategory.CDSL, "encrypt-batch param " & htPara4(0))
                        ' The whole parameter string, sequence value included, is replaced by its
                        ' encrypted form. The log lines record it before and after encryption.
                        htPara4(0) = CCMService.Common.CommonCryptoEngine.EncryptSql(htPara4(0), "CDSLDATA")
                        Logger.WriteLog(LogCategory.CDSL, "encrypt-batch param " & htPara4(0))
                    End If
                    ds4 = ObjCImp.SaveImportData("l_Import_Data", htPara, 1, htPara4, result_importname)
                    ds = ds4
                    ' tablename is taken from result_importname after the save, and ds holds the
                    ' returned DataSet for ImportData_get.
                    tablename = result_importname
                    ' ImportData_get runs only when this method is called off the UI thread.
                    ' Invoke waits for it to finish, and on the UI thread it is not called here at
                    ' all.
                    If Me.InvokeRequired Then
                        Me.Invoke(New MethodInvoker(AddressOf ImportData_get))
                    End If
                Catch ex As Exception
                    Return ex.Message
                End Try
            Else
                ' Any Rcode other than "S" returns the service's Error text.
                dpcodeerror = dt_dpcode_columnname.Rows(0)("Error").ToString.Trim
                Return dpcodeerror
            End If

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' A trailing separator is added so that folder "C:\a" does not match "C:\ab\x". The folder
    ''' path itself fails the check, because the candidate must be strictly longer. The comparison
    ''' ignores case.
    ''' </summary>
    Private Shared Function IsPathInsideFolder(ByVal folder As String, ByVal candidate As String) As Boolean
        Dim baseFull As String = Path.GetFullPath(folder)
        If Not baseFull.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            baseFull &= Path.DirectorySeparatorChar
        End If
        Dim candidateFull As String = Path.GetFullPath(candidate)
        Return candidateFull.Length > baseFull.Length AndAlso candidateFull.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
    End Function

#End Region
End Class
