' Imports external service results into a grid so the user can review them. The input file named
' by minputfile is sent to a remote service, and msg decides which path is used. On the first path
' the whole file is sent in one call, and the XML reply becomes a table. On the other path each
' non-blank line of the file becomes its own request, the replies are merged, and two database
' lookups adjust each row. Both paths read form-level fields (credentials, mmodule, gencrpwd,
' minputfile) and fetch the endpoint URL from the database before they build a proxy.
Option Compare Text

Imports System.Math
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Path
Imports System.Collections.ArrayList
Imports System.IO.StreamWriter
Imports System.Text.StringBuilder
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraCharts

Imports System.Data.DataTableExtensions
Imports System.Xml

Imports System.Text

Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports DevExpress.XtraPdfViewer
Imports CCMService
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.Net.Mail
Imports DevExpress.XtraGrid.Views.BandedGrid

Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Any failure inside the outer Try goes to HandleException. Early exits leave the grid
    ''' unshown. No statement assigns the return value.
    ''' </summary>
    Private Function importEkyckckData(ByVal msg As String, ByVal pCVLURL As String) As String
        Dim mCVLURL As String
        Dim chksimsla As Boolean
        Dim chkcyber As Boolean

        Dim mResponse As String = String.Empty
        Dim mLastdtTime As String = String.Empty
        Dim mlastrefid As String = String.Empty
        Dim mPan As String = String.Empty
        Dim mPassword As String = String.Empty
        Dim mLoginid As String = String.Empty
        Dim mAppli As String = String.Empty
        Dim mcode As String = String.Empty

        Dim voperation As Integer
        Dim strout As String
        Dim dtcheck As DataTable
        Dim vfilter As String
        Dim arrlist As ArrayList

        Dim oXml As IO.StringReader
        Dim ds1 As DataSet
        Dim dt1 As DataTable
        Dim dserr As String
        Dim mstr As String
        Dim proxyokra As Object
        Dim dtokra As DataTable
        Dim strmdbcn As String
        Dim filebytes As Byte()
        Dim sfilebytes As SByte()
        Dim sresult As SByte()
        Dim resultbytes As Byte()
        Dim resulttext As String
        Dim frm As frmdisplaygrid


        Try

            If msg = getMsg(1928519) Then
                mPan = mokrapan
                mPassword = mokrapassword
                mLoginid = mokrauserid
                mAppli = mokraappno
            Else
                mPan = mcvlpan
                mPassword = mcvlpassword
                mLoginid = mcvluserid
                mAppli = mcvlappno
            End If
            strout = ""

            dtcheck = New DataTable
            ds1 = New DataSet
            dt1 = New DataTable

            dserr = String.Empty

            Net.ServicePointManager.ServerCertificateValidationCallback = Nothing

            ' ServicePointManager settings are process-wide, so these apply to every later HTTP
            ' connection in the application, not only to this call.
            Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            Net.ServicePointManager.Expect100Continue = True

            If msg = getMsg(1928519) Then
                strmdbcn = ""
                ' Both branches run the same steps. Only the query text differs, depending on the
                ' mmodule field.
                If mmodule = "SB" Then
                    strmdbcn = getMsg(1955166)
                    ' When gencrpwd is 1, a random value is appended and the plain query is
                    ' logged. Only then is it encrypted, so the log holds readable SQL. The same
                    ' gencrpwd flag then tells selectDBCmd how to treat the text.
                    If gencrpwd = 1 Then
                        GLBpayid = Rnd()
                        strmdbcn = strmdbcn & getMsg(38018) & GLBpayid
                        Logger.WriteLog(LogCategory.Query, getMsg(38023) & strmdbcn)
                        strmdbcn = CommonCryptoEngine.EncryptSql(strmdbcn, getMsg(38056))
                    End If
                    ' Only the first row of the result is used, and only the URL column is read
                    ' from it.
                    dtokra = selectDBCmd(strmdbcn, gencrpwd)
                    If dtokra IsNot Nothing Then
                        If dtokra.Rows.Count > 0 Then
                            mCVLURL = Trim(CType(dtokra.Rows(0).Item(getMsg(1944982)), String))
                        End If
                    End If
                Else
                    strmdbcn = getMsg(1955390)
                    If gencrpwd = 1 Then
                        GLBpayid = Rnd()
                        strmdbcn = strmdbcn & getMsg(38018) & GLBpayid
                        Logger.WriteLog(LogCategory.Query, getMsg(38023) & strmdbcn)
                        strmdbcn = CommonCryptoEngine.EncryptSql(strmdbcn, getMsg(38056))
                    End If
                    dtokra = selectDBCmd(strmdbcn, gencrpwd)
                    If dtokra IsNot Nothing Then
                        If dtokra.Rows.Count > 0 Then
                            mCVLURL = Trim(CType(dtokra.Rows(0).Item(getMsg(1944982)), String))
                        End If
                    End If
                End If

                ' The endpoint comes from the URL read above. New Uri throws on an empty or
                ' malformed value, and the outer Catch handles that.
                proxyokra = New ZENSATRO.OkraServiceImplClient(CType(GetServiceBinding(), System.ServiceModel.Channels.Binding), _
                                                            New System.ServiceModel.EndpointAddress(New Uri(mCVLURL)))

                ' The method is called by name on an Object proxy. Its string result is kept in
                ' mLastdtTime and passed to the upload call below.
                mLastdtTime = CallByName(proxyokra, getMsg(1955630), CallType.Method, mPassword, mAppli)

                filebytes = IO.File.ReadAllBytes(CStr(minputfile))
                ' The proxy takes signed bytes, so each byte is reinterpreted without loss. For
                ' example, 200 becomes 200 - 256 = -56, while 127 stays 127.
                sfilebytes = Array.ConvertAll(filebytes, Function(b) CSByte(If(b > 127, CInt(b) - 256, CInt(b))))

                sresult = CType(CallByName(proxyokra, getMsg(1955653), CallType.Method, sfilebytes, mPan, mLastdtTime, mAppli, mLoginid), SByte())
                ' This reverses the mapping above, so -56 becomes -56 + 256 = 200.
                resultbytes = Array.ConvertAll(sresult, Function(s) CByte(If(s < 0, CInt(s) + 256, CInt(s))))
                ' ASCII decoding turns any byte above 127 into '?'. The text after that is treated
                ' as 7-bit XML.
                resulttext = Encoding.ASCII.GetString(resultbytes)

                ' The replacements run left to right, and each works on the output of the one
                ' before it. A later pair can therefore match text that an earlier pair produced.
                mResponse = resulttext.Replace(getMsg(1955678), getMsg(1955687)).Replace(getMsg(1955690), getMsg(1951)).Replace(getMsg(1955701), getMsg(1955710)).Replace(getMsg(1955713), getMsg(1127699)).Replace(getMsg(1955726), getMsg(4414))

                oXml = New IO.StringReader(mResponse)
                ds1.Clear()
                dt1.Clear()
                ' ReadXml infers tables from the reply, and only the first one is shown. A reply
                ' that yields no table makes Tables(0) throw into the outer Catch.
                ds1.ReadXml(oXml)
                dt1 = ds1.Tables(0)

                XtraMessageBox.Show(getMsg(4948955), Me.Text)

                frm = New frmdisplaygrid
                frm.Text = msg & getMsg(4949022)
                frm.grConClient.DataSource = dt1
                frm.StartPosition = FormStartPosition.CenterParent
                Dim refresults As DialogResult = frm.ShowDialog(Me)
            Else
                ' proxy1 is the service client. proxy2 is a request object whose properties are
                ' set and then passed to each call.
                Dim proxy2, proxy1 As Object
                Dim dtcvl As DataTable
                Dim strmn1 As String = ""

                If mmodule = "SB" Then
                    strmn1 = getMsg(1955926)
                    If gencrpwd = 1 Then
                        GLBpayid = Rnd()
                        strmn1 = strmn1 & getMsg(38018) & GLBpayid
                        Logger.WriteLog(LogCategory.Query, getMsg(38023) & strmn1)
                        strmn1 = CommonCryptoEngine.EncryptSql(strmn1, getMsg(38056))
                    End If
                    dtcvl = selectDBCmd(strmn1, gencrpwd)

                    If dtcvl IsNot Nothing Then
                        If dtcvl.Rows.Count > 0 Then
                            ' IIf evaluates both arguments. Either way the result is the trimmed
                            ' column value, and a blank cell gives an empty string.
                            mCVLURL = IIf(Trim(CType(dtcvl.Rows(0).Item(getMsg(1944982)), String)) = "", "", Trim(CType(dtcvl.Rows(0).Item(getMsg(1944982)), String)))
                        End If
                    End If

                    proxy1 = New ldccmkracvl.CVLPanInquiryClient(CType(GetServiceBinding(), System.ServiceModel.Channels.Binding), _
                                                                 New System.ServiceModel.EndpointAddress(New Uri(mCVLURL)))
                    proxy2 = New ldccmkracvl.CVLKRAWebApi()
                Else
                    strmn1 = getMsg(1956144)
                    If gencrpwd = 1 Then
                        GLBpayid = Rnd()
                        strmn1 = strmn1 & getMsg(38018) & GLBpayid
                        Logger.WriteLog(LogCategory.Query, getMsg(38023) & strmn1)
                        strmn1 = CommonCryptoEngine.EncryptSql(strmn1, getMsg(38056))
                    End If
                    dtcvl = selectDBCmd(strmn1, gencrpwd)

                    If dtcvl IsNot Nothing Then
                        If dtcvl.Rows.Count > 0 Then
                            mCVLURL = IIf(Trim(CType(dtcvl.Rows(0).Item(getMsg(1944982)), String)) = "", "", Trim(CType(dtcvl.Rows(0).Item(getMsg(1944982)), String)))
                        End If
                    End If

                    proxy1 = New ldccmkracvl.CVLPanInquiryClient(CType(GetServiceBinding(), System.ServiceModel.Channels.Binding), _
                                                                 New System.ServiceModel.EndpointAddress(New Uri(mCVLURL)))
                    proxy2 = New ldccmkracvl.CVLKRAWebApi()
                End If

                ' These first values serve only the status call. The loop overwrites PASSWORD with
                ' the status result.
                proxy2.PASSWORD = mPassword
                proxy2.APPLICATIONNUM = mAppli

                Dim xmlElemL As System.Xml.Linq.XElement
                Dim xmlElem1 As XmlNode
                Dim xmlElem As XmlElement
                Dim lines1 As String
                Dim customerData1 As String()
                Dim drek1 As DataRow
                Dim frm1 As frmdisplaygrid

                ' The status call's result is first treated as an XElement. Two specific exception
                ' messages set chksimsla or chkcyber, which makes the call repeat below with
                ' XmlNode or XmlElement instead. Any other exception is shown, and the function
                ' exits.
                Try
                    xmlElemL = proxy1.GetCVLStausByName(proxy2)
                    mLastdtTime = xmlElemL.Value

                Catch ex As Exception
                    If ex.Message = "The object returned by the GetCVLStausByName method of CVLPanInquiry.asmx has an invalid name." Then
                        chksimsla = True
                    ElseIf ex.Message = "The object returned by the GetCVLStausByName method of CVLPanInquiry.asmx is not serializable." Then
                        chkcyber = True
                    Else
                        XtraMessageBox.Show(ex.Message, Me.Text)
                        Exit Function
                    End If
                End Try

                ' The same call runs a second time here. The typed variable it is assigned to
                ' decides how the late-bound result is converted, and InnerText gives the value.
                If chksimsla = True Then
                    xmlElem1 = proxy1.GetCVLStausByName(proxy2)
                    mLastdtTime = xmlElem1.InnerText
                ElseIf chkcyber = True Then
                    xmlElem = proxy1.GetCVLStausByName(proxy2)
                    mLastdtTime = xmlElem.InnerText
                End If

                ' Lines are split on CRLF only, so a file with bare LF endings arrives as a single
                ' element. Lines that are blank after trimming are skipped.
                lines1 = System.IO.File.ReadAllText(CStr(minputfile))
                customerData1 = Split(lines1, vbCrLf)

                dt1.Clear()

                ' dt1 collects every reply across iterations. ds1 is refilled for each line.
                For i = 0 To customerData1.Count - 1

                    If customerData1(i).ToString.Trim <> String.Empty Then

                        ' For one msg value the line is sent as PANNO to GetCVLDataByPAN.
                        ' Otherwise it goes in CLIENTOKYCDATA to GetCVLOtherData.
                        If msg = getMsg(4948858) Then
                            proxy2.PANNO = customerData1(i).ToString.Trim
                        Else
                            proxy2.CLIENTOKYCDATA = customerData1(i).ToString.Trim
                        End If

                        ' proxy2 is reused, so each line overwrites the same properties before the
                        ' call.
                        proxy2.REQUEST = mPan
                        ' This property is set by name with CallType.Let, so the value goes
                        ' through the property setter on the late-bound object.
                        CallByName(proxy2, getMsg(1956807), CallType.Let, mLoginid)
                        proxy2.PASSWORD = mLastdtTime
                        proxy2.APPLICATIONNUM = mAppli

                        Dim sttm As XmlTextReader
                        If chksimsla = True Then
                            If msg = getMsg(4948858) Then
                                xmlElem1 = proxy1.GetCVLDataByPAN(proxy2)
                            Else
                                xmlElem1 = proxy1.GetCVLOtherData(proxy2)
                            End If
                            ' XmlNodeType.Element makes the reader parse the OuterXml string as a
                            ' fragment. Clearing ds1 drops the previous reply's rows, so only this
                            ' reply is merged.
                            sttm = New XmlTextReader(xmlElem1.OuterXml, XmlNodeType.Element, Nothing)
                            ds1.Clear()
                            ds1.ReadXml(sttm)
                            ' Merge with MissingSchemaAction.Add adds any columns that only later
                            ' replies carry. Earlier rows hold DBNull in those columns.
                            dt1.Merge(ds1.Tables(0), True, MissingSchemaAction.Add)

                        ElseIf chkcyber = True Then
                            If msg = getMsg(4948858) Then
                                xmlElem = proxy1.GetCVLDataByPAN(proxy2)
                            Else
                                xmlElem = proxy1.GetCVLOtherData(proxy2)
                            End If
                            sttm = New XmlTextReader(xmlElem.OuterXml, XmlNodeType.Element, Nothing)
                            ds1.Clear()
                            ds1.ReadXml(sttm)
                            dt1.Merge(ds1.Tables(0), True, MissingSchemaAction.Add)

                        Else
                            If msg = getMsg(4948858) Then
                                xmlElemL = proxy1.GetCVLDataByPAN(proxy2)
                            Else
                                xmlElemL = proxy1.GetCVLOtherData(proxy2)
                            End If

                            ' On this path ds1 is replaced by the helper's new DataSet each time.
                            ' Only its first table is merged.
                            ds1 = frmkyc.XElementToDataSet(xmlElemL, getMsg(1947260))
                            dt1.Merge(ds1.Tables(0), True, MissingSchemaAction.Add)
                        End If

                    End If

                Next

                ' Post-processing runs only when the replies produced this column. Otherwise the
                ' rows are shown as received.
                If dt1.Columns.Contains(getMsg(1947174)) Then

                    For k = 0 To dt1.Rows.Count - 1
                        If dt1.Rows(k).Item(getMsg(1947174)).ToString.Trim <> "" Then
                            ' Lookup mode 2 uses the column's value. When a row comes back, its
                            ' value replaces the column in place. When no row comes back, the
                            ' original value stays.
                            mstr = objexport.setexportAPIupload(gCompanyid, 2, "", "", "", dt1.Rows(k).Item(getMsg(1947174)).ToString.Trim, "", "", gencrpwd)
                            Dim mdtname As DataTable = selectDBCmd(mstr, gencrpwd)
                            If (mdtname IsNot Nothing AndAlso mdtname.Rows.Count > 0) Then
                                Dim mxxname = mdtname.Rows(0).Item(getMsg(1951712))
                                drek1 = dt1.Rows(k)
                                drek1.BeginEdit()
                                drek1.Item(getMsg(1947174)) = mxxname
                                drek1.EndEdit()
                            End If

                            ' This second lookup runs only for rows whose first column was
                            ' non-blank. It also needs a non-blank code, and it sends that code
                            ' with the row's PAN column.
                            mcode = dt1.Rows(k).Item(getMsg(1947226)).ToString
                            If mcode.Trim <> String.Empty Then
                                Dim mpan1 As String = dt1.Rows(k).Item(getMsg(1947153)).ToString.Trim
                                mstr = objexport.setexportAPIupload(gCompanyid, 3, "", mcode, "", "", mpan1, "", gencrpwd)
                                Dim snokyc As Integer = 0
                                ' A failure here is handled and ends the function, so the grid
                                ' below is never shown for that run.
                                Try
                                    snokyc = selectDBCmdscl(mstr, gencrpwd)
                                Catch ex As Exception
                                    HandleException(ex, Nothing)
                                    Exit Function
                                End Try
                            End If
                        End If
                    Next
                End If

                ' The edits above are committed, so every row ends with RowState Unchanged before
                ' the table is bound.
                dt1.AcceptChanges()

                Dim msgBoxResult1 As DialogResult = XtraMessageBox.Show(getMsg(4948955), Me.Text)

                frm1 = New frmdisplaygrid
                frm1.Text = msg & getMsg(4949022)
                ' The merged table becomes the grid's data source, and the dialog is modal to this
                ' form.
                frm1.grConClient.DataSource = dt1
                frm1.StartPosition = FormStartPosition.CenterParent
                frm1.ShowDialog(Me)
            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Function

End Class
