' Sends a file to one of two KYC web services and shows the reply in a grid, but only while
' checkonline is False. The inquiry type picks one of two form-level credential sets, and
' strfilesource picks whether the endpoint URL comes from the EDELWEISS_EXPORT or EDELWEISS_IMPORT
' table. For "OKRAUPLOAD" the whole file goes up in one call as signed bytes and the XML reply
' becomes a table. For any other type a token is fetched with ValidatePanKYC, each non-blank line
' of the file is sent, and the replies are merged into one table. Status rows are then written
' through ExportDBLogic and NSDLDB before the grid opens. Option Compare Text makes every string
' equality test here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Data.OleDb
Imports System.Xml
Imports System.Net
Imports System.Net.Security
Imports System.ServiceModel
Imports System.Text
Imports System.Web.Script.Serialization
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports TORVEDOR

Partial Public Class frmexpdata
    Inherits XtraForm

    ''' <summary>
    ''' inqtype decides the route: "OKRAUPLOAD" uploads the file, "REQSTATUSDOWNLOAD" asks for
    ''' request status line by line, and any other value sends each line to ValidateKYC. The file
    ''' always comes from the form field uploadfilepath.
    ''' </summary>
    Private Function validateinq(ByVal inqtype As String, ByVal exportpath As String) As String

        Dim strresponse As String = String.Empty
        Dim strvalid As String = String.Empty
        Dim strquery As String = String.Empty
        Dim strusername As String = String.Empty
        Dim strcreduser As String = String.Empty
        Dim strpwd As String = String.Empty
        Dim strcredpass As String = String.Empty
        Dim strsrnvalue As String = String.Empty
        Dim orgwsdlurl As String = ""

        Try
            ' Under Option Compare Text, "okraupload" also matches and gets the OKRA credentials.
            ' Every other inquiry type uses the CVL set.
            If inqtype = "OKRAUPLOAD" Then
                strusername = okrausername
                strcreduser = okracreduser
                strpwd = okrapwd
                strcredpass = okracredpass
            Else
                strusername = cvlusername
                strcreduser = cvlcreduser
                strpwd = cvlpwd
                strcredpass = cvlcredpass
            End If

            Dim intsuccess As Integer
            Dim TABLE1 As String = ""
            Dim dtp As New DataTable
            Dim strwsdlurl As String
            Dim arrlist As ArrayList
            Dim sr As StringReader
            Dim ds As DataSet = New DataSet()
            Dim dt As DataTable = New DataTable()
            Dim strbulk As String = String.Empty
            Dim strsql As String
            Dim okraweb As Object
            Dim dturl As DataTable
            Dim strselcon As String
            Dim filebytes() As Byte
            Dim filesbytes() As SByte
            Dim respsbytes() As SByte
            Dim respbytes() As Byte
            Dim strresult As String
            Dim frmgrid As frmdisplaygrid

            ' These ServicePointManager settings are process-wide, so they govern every later
            ' HTTPS call in the application, not only this one. Server certificate checks go to
            ' ValidateServerCertificate, and TLS 1.2 is forced before any client below is built.
            ServicePointManager.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate)
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            ServicePointManager.Expect100Continue = True

            Logger.WriteLog(5, "validate inquiry" + inqtype)
            ' When checkonline is True nothing past the log line runs, and the method ends without
            ' calling a service.
            If checkonline = False Then
                If inqtype = "OKRAUPLOAD" Then
                    strselcon = ""
                    ' Both branches ask for the same columns under the same filters (authorised,
                    ' active, processed, service type CVLKRA) and differ only in the table. Only
                    ' the first returned row is used.
                    If strfilesource = "EDELWEISSEXPORT" Then
                        strselcon = "SELECT PROC_CRE_USER_ID,PROC_CRE_PWD,ADMIN_CRE_USER_ID,ADMIN_CRE_PWD,ACTIVE_FLAG,AUTH_STAT FROM CCMUAT.EDELWEISS_EXPORT WHERE AUTH_STAT='A' AND RTRIM(LTRIM(ACTIVE_FLAG))='Y' AND PROC_FLAG='Y' AND EXPORT_SERVICE_TYPE='CVLKRA'"
                        ' When GFINTFLAG is 1, a fresh random suffix is stored in GFRANDOM and
                        ' appended to the query. The query is logged and then encrypted, and
                        ' getdatatable receives the same flag so it can tell which form it was
                        ' given.
                        If GFINTFLAG = 1 Then
                            GFRANDOM = CStr(Rnd())
                            strselcon = strselcon & "<query salt separator>" & GFRANDOM
                            Logger.WriteLog(5, "<query log prefix>" & strselcon)
                            strselcon = CommonCryptoEngine.EncryptSql(strselcon, "<SQL_ENCRYPTION_KEY>")
                        End If
                        dturl = getdatatable(strselcon, GFINTFLAG)
                        If Not dturl Is Nothing Then
                            ' The value in PROC_CRE_USER_ID is used as the endpoint URI. If the
                            ' table is Nothing or empty, orgwsdlurl stays "" and the check below
                            ' stops the upload.
                            If dturl.Rows.Count > 0 Then orgwsdlurl = Trim(dturl.Rows(0)("PROC_CRE_USER_ID"))
                        End If
                    Else
                        strselcon = "SELECT PROC_CRE_USER_ID,PROC_CRE_PWD,ADMIN_CRE_USER_ID,ADMIN_CRE_PWD,ACTIVE_FLAG,AUTH_STAT FROM CCMUAT.EDELWEISS_IMPORT WHERE AUTH_STAT='A' AND RTRIM(LTRIM(ACTIVE_FLAG))='Y' AND PROC_FLAG='Y' AND EXPORT_SERVICE_TYPE='CVLKRA'"
                        If GFINTFLAG = 1 Then
                            GFRANDOM = CStr(Rnd())
                            strselcon = strselcon & "<query salt separator>" & GFRANDOM
                            Logger.WriteLog(5, "<query log prefix>" & strselcon)
                            strselcon = CommonCryptoEngine.EncryptSql(strselcon, "<SQL_ENCRYPTION_KEY>")
                        End If
                        dturl = getdatatable(strselcon, GFINTFLAG)
                        If Not dturl Is Nothing Then
                            If dturl.Rows.Count > 0 Then orgwsdlurl = Trim(dturl.Rows(0)("PROC_CRE_USER_ID"))
                        End If
                    End If

                    If orgwsdlurl <> "" Then
                        ' okraweb is typed Object, so the GetPassword and UploadFile calls that
                        ' follow are late-bound and resolved on the generated client at run time.
                        okraweb = New ZENSATRO.OkraServiceImplClient(CType(getHttpsBasicHttpBinding(), Channels.Binding), New EndpointAddress(New Uri(orgwsdlurl)))
                        ' GetPassword takes the credential user and password. Its result, kept in
                        ' strvalid, is passed to UploadFile as the second credential, alongside
                        ' the login user and password.
                        strvalid = okraweb.GetPassword(strcreduser, strcredpass)
                    Else
                        ' The message box uses the form's caption. Its result is not used, and the
                        ' method leaves with no upload and no grid.
                        Dim dlgresult = XtraMessageBox.Show("Web service URL not found.", Me.Text)
                        Exit Function
                    End If

                    ' The whole file is read into memory at once, so file size is limited only by
                    ' available memory.
                    filebytes = File.ReadAllBytes(uploadfilepath)
                    ' The service takes SByte arrays, so each byte is re-read as two's complement:
                    ' 200 becomes 200 − 256 = −56, while 0–127 stay unchanged.
                    filesbytes = Array.ConvertAll(filebytes, Function(b) CSByte(If(b > 127, CInt(b) - 256, CInt(b))))
                    respsbytes = okraweb.UploadFile(filesbytes, strusername, strvalid, strcredpass, strpwd)
                    ' This is the reverse mapping for the reply: −56 becomes −56 + 256 = 200, and
                    ' non-negative values pass through.
                    respbytes = Array.ConvertAll(respsbytes, Function(s) CByte(If(s < 0, CInt(s) + 256, CInt(s))))
                    ' Encoding.ASCII turns any byte above 127 into '?', so non-ASCII characters in
                    ' the reply do not survive.
                    strresult = Encoding.ASCII.GetString(respbytes)
                    ' The five replacements run in order on the decoded text before it is parsed.
                    ' Any one of them can therefore affect what the later ones see.
                    strresponse = strresult.Replace("<old text 1>", "<new text 1>").Replace("<old text 2>", "<new text 2>").Replace("<old text 3>", "<new text 3>").Replace("<old text 4>", "<new text 4>").Replace("<old text 5>", "<new text 5>")
                    sr = New StringReader(strresponse)
                    ds.Clear()
                    dt.Clear()
                    ' ReadXml infers the tables from the reply, and only the first inferred table
                    ' is shown. A reply yielding no table makes Tables(0) throw, and the outer
                    ' Catch logs it.
                    ds.ReadXml(sr)
                    dt = ds.Tables(0)
                    Dim result = XtraMessageBox.Show("Process completed.", Me.Text)
                    ' The grid opens modally over this form, so the method returns only after the
                    ' user closes it.
                    frmgrid = New frmdisplaygrid()
                    frmgrid.Text = inqtype & " Data"
                    frmgrid.grConClient.DataSource = dt
                    frmgrid.StartPosition = FormStartPosition.CenterParent
                    frmgrid.ShowDialog(Me)
                Else

                    Dim str As String = ""
                    Dim dtusr As DataTable
                    Dim resPonse As Object
                    Dim kraweb1 As Object

                    Dim ele As XElement
                    Dim istooLarge As Boolean
                    Dim istoosmall As Boolean

                    ' For the export source the endpoint comes from PROC_CRE_USER_ID; for the
                    ' import source it comes from ADMIN_CRE_USER_ID. If no row is found,
                    ' orgwsdlurl stays "", the Uri constructor throws, and the outer Catch passes
                    ' the error to WriteError.
                    If strfilesource = "EDELWEISSEXPORT" Then
                        str = "SELECT PROC_CRE_USER_ID,PROC_CRE_PWD,ADMIN_CRE_USER_ID,ADMIN_CRE_PWD,ACTIVE_FLAG,AUTH_STAT FROM CCMUAT.EDELWEISS_EXPORT WHERE AUTH_STAT='A' AND RTRIM(LTRIM(ACTIVE_FLAG))='Y' AND PROC_FLAG='Y' AND EXPORT_SERVICE_TYPE='CVLKRA'"
                        If GFINTFLAG = 1 Then
                            GFRANDOM = CStr(Rnd())
                            str = str & "<query salt separator>" & GFRANDOM
                            Logger.WriteLog(5, "<query log prefix>" & str)
                            str = CommonCryptoEngine.EncryptSql(str, "<SQL_ENCRYPTION_KEY>")
                        End If
                        dtusr = getdatatable(str, GFINTFLAG)
                        If Not dtusr Is Nothing Then
                            If dtusr.Rows.Count > 0 Then orgwsdlurl = IIf(Trim(dtusr.Rows(0)("PROC_CRE_USER_ID")) = "", "", Trim(dtusr.Rows(0)("PROC_CRE_USER_ID")))
                        End If
                        kraweb1 = New ldccmkracvl.CVLPanInquiryClient(CType(getHttpsBasicHttpBinding(), Channels.Binding), New EndpointAddress(New Uri(orgwsdlurl)))
                        resPonse = New ldccmkracvl.CVLKRAWebApi
                    Else
                        str = "SELECT PROC_CRE_USER_ID,PROC_CRE_PWD,ADMIN_CRE_USER_ID,ADMIN_CRE_PWD,ACTIVE_FLAG,AUTH_STAT FROM CCMUAT.EDELWEISS_IMPORT WHERE AUTH_STAT='A' AND RTRIM(LTRIM(ACTIVE_FLAG))='Y' AND PROC_FLAG='Y' AND EXPORT_SERVICE_TYPE='CVLKRA'"
                        If GFINTFLAG = 1 Then
                            GFRANDOM = CStr(Rnd())
                            str = str & "<query salt separator>" & GFRANDOM
                            Logger.WriteLog(5, "<query log prefix>" & str)
                            str = CommonCryptoEngine.EncryptSql(str, "<SQL_ENCRYPTION_KEY>")
                        End If
                        dtusr = getdatatable(str, GFINTFLAG)
                        If Not dtusr Is Nothing Then
                            If dtusr.Rows.Count > 0 Then orgwsdlurl = IIf(Trim(dtusr.Rows(0)("ADMIN_CRE_USER_ID")) = "", "", Trim(dtusr.Rows(0)("ADMIN_CRE_USER_ID")))
                        End If
                        kraweb1 = New ldccmkracvl.CVLPanInquiryClient(CType(getHttpsBasicHttpBinding(), Channels.Binding), New EndpointAddress(New Uri(orgwsdlurl)))
                        resPonse = New ldccmkracvl.CVLKRAWebApi
                    End If
                    ' One CVLKRAWebApi object serves as the request for the token call and then
                    ' for every line. At this point Response and UserCredpass carry the credential
                    ' user and password; inside the loop they are overwritten with the token and
                    ' password.
                    resPonse.Response = strcreduser
                    resPonse.UserCredpass = strcredpass

                    Dim xnode As XmlNode
                    Dim xele As XmlElement
                    Dim strfiletext As String
                    Dim lines() As String
                    Dim r As DataRow
                    Dim frm As frmdisplaygrid

                    ' ValidatePanKYC is late-bound, so its reply may not fit XElement. The
                    ' exception text is compared to tell which shape came back: the Int16 overflow
                    ' message sets istooLarge, the unsupported-int message sets istoosmall, and
                    ' any other message is shown before the method exits. The match depends on the
                    ' exact message wording.
                    Try
                        ele = kraweb1.ValidatePanKYC(resPonse)
                        strvalid = ele.Value
                    Catch ex As Exception
                        If ex.Message = "Value was either too large or too small for an Int16." Then
                            istooLarge = True
                        ElseIf ex.Message = "The element '' contains data of the 'http://www.w3.org/2001/XMLSchema:int' datatype, which is not supported." Then
                            istoosmall = True
                        Else
                            Dim xsr = XtraMessageBox.Show(ex.Message, Me.Text)
                            Exit Function
                        End If
                    End Try

                    ' In both flagged cases the token call is made a second time, with the result
                    ' taken as XmlNode or XmlElement and read through InnerText. The flag chosen
                    ' here also selects the parsing path for every line below.
                    If istooLarge Then
                        xnode = kraweb1.ValidatePanKYC(resPonse)
                        strvalid = xnode.InnerText
                    ElseIf istoosmall Then
                        xele = kraweb1.ValidatePanKYC(resPonse)
                        strvalid = xele.InnerText
                    End If

                    strfiletext = File.ReadAllText(uploadfilepath)
                    ' The text is split only on CR+LF pairs, so a file using bare LF endings
                    ' arrives as one element. Blank or whitespace-only elements are skipped inside
                    ' the loop.
                    lines = Split(strfiletext, vbCrLf, -1, CompareMethod.Text)
                    ' dt collects the replies for all lines. Merge with MissingSchemaAction.Add
                    ' adds any column seen in any reply, so rows whose reply lacked a column hold
                    ' DBNull there.
                    dt.Clear()
                    For i As Integer = 0 To lines.Count - 1
                        If lines(i).ToString().Trim() <> String.Empty Then
                            ' For status downloads each line is itself an XML document. The second
                            ' child of its root (index 1) is loaded into a table, and TotalCount
                            ' from that table's first row becomes NoOfUploadedRecords. For other
                            ' types the trimmed line becomes the Request.
                            If inqtype = "REQSTATUSDOWNLOAD" Then
                                Dim xmldoc As XmlDocument = New XmlDocument()
                                xmldoc.LoadXml(lines(i).ToString().Trim())
                                Dim tmpXmlTextReader As XmlTextReader
                                Dim xnodedP As XmlNode
                                Dim ds2 As DataSet = New DataSet
                                Dim d As DataTable = New DataTable()
                                xnodedP = xmldoc.DocumentElement.ChildNodes(1)
                                tmpXmlTextReader = New XmlTextReader(xnodedP.OuterXml, XmlNodeType.Element, Nothing)
                                ds2.Clear()
                                ds2.ReadXml(tmpXmlTextReader)
                                d.Merge(ds2.Tables(0), True, MissingSchemaAction.Add)
                                Dim cnts As Object
                                cnts = d.Rows(0)("TotalCount")
                                resPonse.NoOfUploadedRecords = cnts
                            Else
                                resPonse.Request = lines(i).ToString().Trim()
                            End If
                            ' These four fields are reassigned on every pass because the same
                            ' request object is reused. Response now carries the token from
                            ' ValidatePanKYC, not the credential user.
                            resPonse.UserName = strusername
                            resPonse.Password = strpwd
                            resPonse.Response = strvalid
                            resPonse.UserCredpass = strcredpass
                            If inqtype = "REQSTATUSDOWNLOAD" Then
                                Dim xtr As XmlTextReader
                                ' The three branches mirror the shape chosen after the token call.
                                ' XmlNode and XmlElement replies are read back through OuterXml
                                ' into ds, while an XElement reply goes through
                                ' XmlHelper.XElementToDataSet.
                                If istooLarge Then
                                    xnode = kraweb1.ReqStatusDownload(resPonse)
                                    xtr = New XmlTextReader(xnode.OuterXml, XmlNodeType.Element, Nothing)
                                    ds.Clear()
                                    ds.ReadXml(xtr)
                                    dt.Merge(ds.Tables(0), True, MissingSchemaAction.Add)
                                ElseIf istoosmall Then
                                    xele = kraweb1.ReqStatusDownload(resPonse)
                                    xtr = New XmlTextReader(xele.OuterXml, XmlNodeType.Element, Nothing)
                                    ds.Clear()
                                    ds.ReadXml(xtr)
                                    dt.Merge(ds.Tables(0), True, MissingSchemaAction.Add)
                                Else
                                    ele = kraweb1.ReqStatusDownload(resPonse)
                                    Try
                                        ' XElementToDataSet is tried first with the
                                        ' "CVLRSDResponse" path. If that throws, the same element
                                        ' is retried with "CVLRSDResponseVal", and an error in the
                                        ' retry reaches the outer Catch.
                                        ds = XmlHelper.XElementToDataSet(ele, "CVLRSDResponse")
                                        dt.Merge(ds.Tables(0), True, MissingSchemaAction.Add)
                                    Catch ex As Exception
                                        ds = XmlHelper.XElementToDataSet(ele, "CVLRSDResponseVal")
                                        dt.Merge(ds.Tables(0), True, MissingSchemaAction.Add)
                                    End Try
                                End If
                            Else
                                Dim xtr As XmlTextReader
                                If istooLarge Then
                                    xnode = kraweb1.ValidateKYC(resPonse)
                                    xtr = New XmlTextReader(xnode.OuterXml, XmlNodeType.Element, Nothing)
                                    ds.Clear()
                                    ds.ReadXml(xtr)
                                    dt.Merge(ds.Tables(0), True, MissingSchemaAction.Add)
                                ElseIf istoosmall Then
                                    xele = kraweb1.ValidateKYC(resPonse)
                                    xtr = New XmlTextReader(xele.OuterXml, XmlNodeType.Element, Nothing)
                                    ds.Clear()
                                    ds.ReadXml(xtr)
                                    dt.Merge(ds.Tables(0), True, MissingSchemaAction.Add)
                                Else
                                    ele = kraweb1.ValidateKYC(resPonse)
                                    Try
                                        ' KYC replies are read from
                                        ' "CVLResponse/CVLValidInquiryResponse" first, with the
                                        ' same "CVLRSDResponseVal" fallback as the status path.
                                        ds = XmlHelper.XElementToDataSet(ele, "CVLResponse/CVLValidInquiryResponse")
                                        dt.Merge(ds.Tables(0), True, MissingSchemaAction.Add)
                                    Catch ex As Exception
                                        ds = XmlHelper.XElementToDataSet(ele, "CVLRSDResponseVal")
                                        dt.Merge(ds.Tables(0), True, MissingSchemaAction.Add)
                                    End Try
                                End If
                            End If
                        End If
                    Next

                    ' Database work runs only when some reply produced a PanNo column. Rows with a
                    ' blank PanNo are skipped.
                    If inqtype = "REQSTATUSDOWNLOAD" Then
                        If dt.Columns.Contains("PanNo") Then
                            For i As Integer = 0 To dt.Rows.Count - 1
                                If Not dt.Rows(i)("PanNo").ToString().Trim() = "" Then
                                    If Not dt.Rows(i)("PanNo").ToString().Trim() = "" Then
                                        Dim tempPan As String = dt.Rows(i)("PanNo").ToString().Trim()
                                        Dim tempDownloadType As String = dt.Rows(i)("TotalCount").ToString().Trim()
                                        Dim tempAck As String = dt.Rows(i)("AckNo").ToString().Trim()

                                        ' Each status row triggers three statements built by
                                        ' setexportAPIupload: mode 6, then mode 7 or 9, then mode
                                        ' 8. Each receives the PAN, TotalCount and AckNo. A
                                        ' failure in any of them is logged and ends the method, so
                                        ' later rows are not written and the grid is not shown.
                                        strsql = ExportDBLogic.setexportAPIupload(GFEXPORTTYPE, 6, "", "", "", tempPan, tempDownloadType, tempAck, GFINTFLAG)
                                        Dim recid As Integer = 0
                                        Try
                                            recid = NSDLDB.Getvalue(strsql, GFINTFLAG)
                                        Catch ex As Exception
                                            WriteError(ex, Nothing)
                                            Exit Function
                                        End Try

                                        ' GFCOMPFLAGS(16) equal to "Y" (or "y", under Option
                                        ' Compare Text) selects mode 9 instead of mode 7.
                                        If GFCOMPFLAGS(16) <> "Y" Then
                                            strsql = ExportDBLogic.setexportAPIupload(GFEXPORTTYPE, 7, "", "", "", tempPan, tempDownloadType, tempAck, GFINTFLAG)
                                        Else
                                            strsql = ExportDBLogic.setexportAPIupload(GFEXPORTTYPE, 9, "", "", "", tempPan, tempDownloadType, tempAck, GFINTFLAG)
                                        End If
                                        recid = 0
                                        Try
                                            recid = NSDLDB.Getvalue(strsql, GFINTFLAG)
                                        Catch ex As Exception
                                            WriteError(ex, Nothing)
                                            Exit Function
                                        End Try

                                        strsql = ExportDBLogic.setexportAPIupload(GFEXPORTTYPE, 8, "", "", "", tempPan, tempDownloadType, tempAck, GFINTFLAG)
                                        recid = 0
                                        Try
                                            recid = NSDLDB.Getvalue(strsql, GFINTFLAG)
                                        Catch ex As Exception
                                            WriteError(ex, Nothing)
                                            Exit Function
                                        End Try

                                    End If
                                End If
                            Next
                        End If
                    Else
                        ' For KYC replies, mode 2 looks up the PAN. If a row comes back, its RECID
                        ' overwrites PanNo in the result table, so the grid shows the record id in
                        ' the PanNo column.
                        If dt.Columns.Contains("PanNo") Then
                            For cnt As Integer = 0 To dt.Rows.Count - 1
                                If Not dt.Rows(cnt)("PanNo").ToString().Trim() = "" Then

                                    strsql = ExportDBLogic.setexportAPIupload(GFEXPORTTYPE, 2, "", "", "", dt.Rows(cnt)("PanNo").ToString().Trim(), "", "", GFINTFLAG)

                                    Dim doc As DataTable = getdatatable(strsql, GFINTFLAG)
                                    Logger.WriteLog(5, "RecId sql: " & strsql)
                                    If Not doc Is Nothing AndAlso doc.Rows.Count > 0 Then
                                        Dim drecid As Object = doc.Rows(0)("RECID")
                                        Logger.WriteLog(5, "RecId value: " & drecid)
                                        r = dt.Rows(cnt)
                                        r.BeginEdit()
                                        r("PanNo") = drecid
                                        r.EndEdit()
                                    End If

                                    ' SRNO is read after the PanNo overwrite, which leaves it
                                    ' untouched. Its value is written to the log as it stands.
                                    strsrnvalue = dt.Rows(cnt)("SRNO")
                                    Logger.WriteLog(5, "SRNO sql: " & strsrnvalue)

                                    ' Only rows with a non-blank SRNO get the mode 3 statement,
                                    ' which passes SRNO and TotalCount. A database failure there
                                    ' is logged and ends the method before the grid is shown.
                                    If strsrnvalue.Trim <> String.Empty Then
                                        Dim tempPan As String = dt.Rows(cnt)("TotalCount").ToString().Trim()
                                        Logger.WriteLog(5, "tempPan sql: " & tempPan)
                                        strsql = ExportDBLogic.setexportAPIupload(GFEXPORTTYPE, 3, "", strsrnvalue, "", "", tempPan, "", GFINTFLAG)
                                        Logger.WriteLog(5, "RecId sql: " & strsql)
                                        Dim recid As Integer = 0
                                        Try
                                            recid = NSDLDB.Getvalue(strsql, GFINTFLAG)
                                            Logger.WriteLog(5, "checkout sql: " & recid)
                                        Catch ex As Exception
                                            WriteError(ex, Nothing)
                                            Exit Function
                                        End Try

                                    End If
                                End If
                            Next
                        End If
                    End If

                    ' AcceptChanges commits the PanNo edits and merged rows, so the grid receives
                    ' them as unchanged rows.
                    dt.AcceptChanges()
                    Dim result2 = XtraMessageBox.Show("Process completed.", Me.Text)
                    frm = New frmdisplaygrid()
                    frm.Text = inqtype + " Data"
                    frm.grConClient.DataSource = dt
                    frm.StartPosition = FormStartPosition.CenterParent
                    frm.ShowDialog(Me)
                End If
            End If
        Catch ex As Exception
            ' Any exception not handled inside, including URI, file, XML and late-binding errors,
            ' ends here and goes to WriteError. The user sees no message box for these errors.
            WriteError(ex, Nothing)
        End Try
    End Function

End Class
