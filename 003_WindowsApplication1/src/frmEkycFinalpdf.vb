' Turns one record, chosen by the form code, into final PDF documents, registers each one with a
' remote signing or upload service, and emails the resulting links. The constructor opens the
' client connection and reads an e-KYC parameter row into flags. Load checks that the template
' files those flags need exist and starts Timer1, and the Tick handler then runs every step on the
' UI thread. Each pass loads a rich-text format and an HTML mail body, sets g_Formparameter to the
' document kind, and calls PdfMerger, which mail-merges dtblEmailFinaldata, swaps image
' placeholders, exports the PDF, appends stored attachments and registers the file. The passes
' share dtblEmailFinaldata, the output file names and the link text in gDocumentid, which
' cls_notificationemail finally puts into the mail.
Option Compare Text
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Text.RegularExpressions
Imports CCMService.Common
Imports iTextSharp.text.pdf
Public Class frmEkycFinalpdf
#Region "     Variables and Constants"
    ''' <summary>
    ''' Filled by FetchFilesList once per tick. Row 0 supplies the mail-merge data, the recipients
    ''' and the application and stamp numbers, and its column names decide which placeholders in the
    ''' mail body are filled.
    ''' </summary>
    Dim dtblEmailFinaldata As New System.Data.DataTable
    Private m_formcode As String
    ''' <summary>
    ''' Folder where intermediate and final files are written. goutputfile holds only a file name,
    ''' which is joined to this folder for disk access but passed bare to the services and used bare
    ''' in the download link.
    ''' </summary>
    Dim g_link As String = Application.StartupPath & cls_license.DataFolderName
    ''' <summary>
    ''' Both names are set per pass by cls_attachfiletoemailformat and read by cls_createtextimage
    ''' in the same pass, so each pass overwrites the previous names.
    ''' </summary>
    Dim goutputcopyfile As String
    Dim goutputfile As String
    ''' <summary>
    ''' Besides stopping the constructor when it is blank, this value is the base for the upload
    ''' service address, the download link and the sign and status URLs.
    ''' </summary>
    Dim g_ekycflag As String
    Dim g_stampreq As String
    Dim g_EmailSubject As String
    ''' <summary>
    ''' Gate read by FormClosing: until a step sets it to True, every close attempt is cancelled.
    ''' </summary>
    Dim gblnclosestatus As Boolean = False
    Dim g_applicationnumber As String
    Dim g_reqbranchcode As String
    ''' <summary>
    ''' Link template from the parameter row. cls_createtextimage replaces its tags with the
    ''' document id, a random code, the application number and the sign and status URLs.
    ''' </summary>
    Dim g_finalpdfcreateflag As String
    ''' <summary>
    ''' Document kind of the current pass, set by Timer1_Tick before each PdfMerger call. It feeds
    ''' the file names, the attachment query, the doctype written to the log and the separator used
    ''' when the link is added to gDocumentid.
    ''' </summary>
    Dim g_Formparameter As String
    Dim g_EmailBodyformat As String
    Dim g_applicablefor As String
    ''' <summary>
    ''' True when e101_applicablefor is blank or equals the mail body format text. It selects the
    ''' single-pass branch of Timer1_Tick and makes cls_createtextimage replace gDocumentid instead
    ''' of appending to it.
    ''' </summary>
    Dim g_bpiappalic As Boolean = False
    Dim g_digioyesno As Boolean = False
    ''' <summary>
    ''' Result of pdftoPDF, passed to getDocumentid as its acknowledgement argument.
    ''' </summary>
    Dim gblnackstatus As Boolean = False
    Dim ObjClient As New clientlevel.Cliole
    Dim ObjAgreement As New newekyc.newekycdata
    ''' <summary>
    ''' Link text built up across passes; cls_notificationemail puts it at the link placeholder of
    ''' the mail body or after it.
    ''' </summary>
    Dim gDocumentid As String
    ''' <summary>
    ''' Full paths of the produced PDFs; only the Outlook branch of cls_notificationemail reads
    ''' them, attaching those that still exist.
    ''' </summary>
    Dim gaDocumentid As New ArrayList
    ''' <summary>
    ''' Set from the flag column of the query run in the constructor. When it is False, Load skips
    ''' all template checks and cls_createtextimage skips the form-content and page-list step.
    ''' </summary>
    Dim gRuningDigio As Boolean = False
    Dim g_formname As String = String.Empty
    Dim g_stampnumber As String = String.Empty
    ''' <summary>
    ''' Set in Load only when g_digioyesno is True; the agreement pass uses it as the form path when
    ''' g_uchalyesno is False.
    ''' </summary>
    Dim g_agreementpath As String = String.Empty
    Dim g_eStampyesno As Boolean = False
    Dim g_uchalyesno As Boolean = False
    ''' <summary>
    ''' In this file getesignfinalpdf builds query text by mode: 1 for Load's template flags, 2 for
    ''' formats, 3 for attachments, 4 for the acknowledgement, 5 and 7 for placeholder images, and 6
    ''' for log entries.
    ''' </summary>
    Dim objEkyc As TORVEDOR.clsEkycdetails = New TORVEDOR.clsEkycdetails
#End Region

    ''' <summary>
    ''' Must be set before the form loads, because Load and every query of the Tick handler read
    ''' m_formcode.
    ''' </summary>
    Public Property p_formcode() As String
        Get
            Return m_formcode
        End Get
        Set(ByVal value As String)
            m_formcode = value
        End Set
    End Property

    Public Sub New()
        Try
            InitializeComponent()
            ' The reply is checked by its first two characters only; a reply shorter than two
            ' characters makes Substring throw into the Catch.
            Dim Response As String
            Response = ObjClient.CCMInitconnection(ServerName(0), UserName, Password)
            If Response.Substring(0, 2) <> cls_license.SUCCESS Then
                ' With only Case Else, any non-success reply shows the login message and exits,
                ' leaving every flag at its field default.
                Select Case Response
                    Case Else
                        MsgBox(cls_license.MSG_verifyLogin)
                        Exit Sub
                End Select
            End If
            rchTextEmailFormat.Visible = False
            Dim dgetEkcyd101prmreadpath As New DataTable
            ' Only row 0 of the parameter table is read; with no row the constructor shows a
            ' message and exits before the second query runs.
            dgetEkcyd101prmreadpath = ObjAgreement.getEkycParameter(ObjClient, True)
            If (dgetEkcyd101prmreadpath.Rows.Count > 0) Then
                g_ekycflag = dgetEkcyd101prmreadpath.Rows(0).Item("e101_ekycflag").ToString.Trim
                g_stampreq = dgetEkcyd101prmreadpath.Rows(0).Item("e101_stampupload").ToString.Trim
                g_reqbranchcode = dgetEkcyd101prmreadpath.Rows(0).Item("e101_reqbranchcode").ToString.Trim
                g_finalpdfcreateflag = dgetEkcyd101prmreadpath.Rows(0).Item("e101_finalpdfcreate").ToString.Trim
                g_EmailBodyformat = dgetEkcyd101prmreadpath.Rows(0).Item("e101_rch_text_content").ToString.Trim
                g_applicablefor = dgetEkcyd101prmreadpath.Rows(0).Item("e101_applicablefor").ToString.Trim
                ' Example: applicablefor "" gives True; applicablefor equal to the body format
                ' text gives True; any other text gives False. Option Compare Text makes this
                ' equality ignore case.
                If g_applicablefor.ToString.Trim = "" Or g_applicablefor.ToString.Trim = g_EmailBodyformat.ToString.Trim Then
                    g_bpiappalic = True
                Else
                    g_bpiappalic = False
                End If

                ' Option Compare Text makes these string comparisons ignore case, so "y" also sets
                ' each flag; any other value, blank included, clears it.
                If dgetEkcyd101prmreadpath.Rows(0).Item("e101_signpdfdigioflag").ToString.Trim = "Y" Then
                    g_digioyesno = True
                Else
                    g_digioyesno = False
                End If
                If dgetEkcyd101prmreadpath.Rows(0).Item("e101_eStampflag").ToString.Trim = "Y" Then
                    g_eStampyesno = True
                Else
                    g_eStampyesno = False
                End If

                If dgetEkcyd101prmreadpath.Rows(0).Item("e101_uchalflag").ToString.Trim = "Y" Then
                    g_uchalyesno = True
                Else
                    g_uchalyesno = False
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(cls_license.msg_ekycparameterview, Me.Text)
                Exit Sub
            End If
            ' The query starts as a constant; only when ActivationStatus equals the literal below
            ' is a random number joined by the criteria constant appended and the whole text
            ' encrypted with the key constant before it is run.
            Dim gsql As String = cls_license.msg_valuenotfound
            If ActivationStatus = "ZENSATRO" Then
                SerialnoRand = Rnd()
                gsql = gsql & CCMFormConstants.sqlcritiriaand & SerialnoRand
                Logger.WriteLog(LogCategory.CWF, "org client is   : " & gsql)
                gsql = CommonCryptoEngine.EncryptSql(gsql, CCMFormConstants.sqlkycvalue)
                Logger.WriteLog(LogCategory.CWF, "org Client pdf is   : " & gsql)
            End If
            ' The same table variable is reused for the second result. Only its first row's flag
            ' column is read, and an empty result leaves gRuningDigio False.
            dgetEkcyd101prmreadpath = SelectTransactionSpecifyinstring(gsql, ActivationStatus)
            If dgetEkcyd101prmreadpath.Rows.Count > 0 Then
                If dgetEkcyd101prmreadpath.Rows(0).Item("flag").ToString.Trim = "Y" Then
                    gRuningDigio = True
                Else
                    gRuningDigio = False
                End If
            End If

            ' This check is reached only when the parameter row was found; a blank e101_ekycflag
            ' ends the constructor after both queries have run.
            If g_ekycflag = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(msg_applicableItemblank, Me.Text)
                Exit Sub
            End If
        Catch ex As Exception
            ProjectException(ex, Me)
            Timer1.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the mail subject, the rich-text format and the HTML mail body for one document kind,
    ''' chosen by icondition, through query mode 2. Returns False on no row or any error, which
    ''' makes Timer1_Tick close the form.
    ''' </summary>
    Private Function cls_getesignfinalpdfdetail(ByVal icondition As String) As Boolean
        Try
            Dim dtbleSign As New System.Data.DataTable
            Dim gStrsql As String = ""
            gStrsql = objEkyc.getesignfinalpdf(2, "", icondition, "", "", "", "", ActivationStatus)
            dtbleSign = SelectTransactionSpecifyinstring(gStrsql, ActivationStatus)
            If dtbleSign.Rows.Count > 0 Then
                ' The subject is taken from the form-path column of the result.
                g_EmailSubject = dtbleSign.Rows(0).Item(CCMFormConstants.FORMVER_Col_FORMPATH).ToString.Trim
                Dim bytes As Byte()
                Dim objMemoryStream As New System.IO.MemoryStream
                bytes = DirectCast(dtbleSign.Rows(0).Item(kyc_erichtextemailtext), Byte())
                ' An empty byte array skips the load, so the control keeps the format of the
                ' previous pass.
                If bytes.Length > 0 Then
                    objMemoryStream = New System.IO.MemoryStream(bytes)
                    Dim b As Boolean
                    b = rchTextEmailFormat.LoadDocument(objMemoryStream, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
                End If
                Dim bytes1 As Byte()
                Dim objMemoryStream1 As New System.IO.MemoryStream
                ' A DBNull cell fails DirectCast to Byte() and throws into the Catch, so the
                ' function returns False.
                bytes1 = DirectCast(dtbleSign.Rows(0).Item(kyc_erichtextemailbody), Byte())
                If bytes1.Length > 0 Then
                    objMemoryStream1 = New System.IO.MemoryStream(bytes1)
                    Dim b As Boolean
                    ' The body is loaded as HTML; cls_notificationemail later reads it back
                    ' through HtmlText.
                    b = rchtxtEmailBody.LoadDocument(objMemoryStream1, DevExpress.XtraRichEdit.DocumentFormat.Html)
                End If
                Return True
            End If
            ' No row: the condition is appended to the message so the missing document kind is
            ' shown.
            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(cls_license.msg_retievNorecordeses & icondition, Me.Text)
            Return False
        Catch ex As Exception
            ProjectException(ex, Me)
            Return False
        End Try
    End Function


    Private Sub fromClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'cancel the closing event  if  not executed
        If gblnclosestatus = False Then
            ' cls_closeform, PdfMerger and the Tick handler's Catch set the flag before closing or
            ' stopping. Load's failure paths set it without closing, which leaves the form open
            ' but closable.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Runs only when gRuningDigio is True: reads the ekyc, vchall, pvchform and Charges flags for
    ''' the form code through mode 1, picks the template name into g_formname and checks that the
    ''' template file exists. A missing template or agreement file shows a message and exits before
    ''' Timer1 starts.
    ''' </summary>
    Private Sub cls_emailEkycform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim daEkycform As String
        Dim dtblemailformatdata As New System.Data.DataTable
        If gRuningDigio = True Then
            Dim flag1 As String = ""
            Dim flag2 As String = ""
            Dim flag3 As String = ""
            Dim flagcharges As String = ""

            daEkycform = ""
            daEkycform = objEkyc.getesignfinalpdf(1, m_formcode, "", "", "", "", "", ActivationStatus)
            dtblemailformatdata = SelectTransactionSpecifyinstring(daEkycform, ActivationStatus)
            If dtblemailformatdata IsNot Nothing Then
                If dtblemailformatdata.Rows.Count > 0 Then
                    flag1 = dtblemailformatdata.Rows(0).Item("ekyc").ToString.Trim()
                    flag2 = dtblemailformatdata.Rows(0).Item("vchall").ToString.Trim()
                    flag3 = dtblemailformatdata.Rows(0).Item("pvchform").ToString.Trim()
                    flagcharges = dtblemailformatdata.Rows(0).Item("Charges").ToString.Trim()

                    ' Charges "Y" picks the charged template names; any other value picks the
                    ' NOCHARGE ones. Both branches use the same flag order.
                    If flagcharges = "Y" Then
                        ' Select Case True takes the first case that holds, so combinations are
                        ' tested before single flags. Example: ekyc "Y", vchall "N", pvchform "Y"
                        ' fails the first three cases and matches flag1 And flag3, giving
                        ' EKYCpVCHFORM.
                        Select Case True
                            Case flag1 = "Y" Or flag2 = "Y" Or flag3 = "Y"
                                Select Case True
                                    Case flag1 = "Y" And flag2 = "Y" And flag3 = "Y"
                                        g_formname = CCMFormConstants.EKYCVCHALLpVCHFORM
                                    Case flag2 = "Y" And flag3 = "Y"
                                        g_formname = CCMFormConstants.VCHALLPVCHFORM
                                    Case flag1 = "Y" And flag2 = "Y"
                                        g_formname = CCMFormConstants.EKYCVCHALL
                                    Case flag1 = "Y" And flag3 = "Y"
                                        g_formname = CCMFormConstants.EKYCpVCHFORM
                                    Case flag1 = "Y"
                                        g_formname = CCMFormConstants.EKYC
                                    Case flag2 = "Y"
                                        g_formname = CCMFormConstants.VCHALL
                                    Case flag3 = "Y"
                                        g_formname = CCMFormConstants.PVCHFORM
                                End Select
                                ' When no flag is "Y", neither inner case runs, g_formname stays
                                ' empty and no file is checked.
                                Dim formpath As String = ""
                                formpath = Application.StartupPath & CCMFormConstants.finalpdfformpath & g_formname
                                If Not IO.File.Exists(formpath) Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show(CCMFormConstants.filenotfound & formpath)
                                    gblnclosestatus = True
                                    Exit Sub
                                End If
                        End Select
                    Else
                        Select Case True
                            Case flag1 = "Y" Or flag2 = "Y" Or flag3 = "Y"
                                Select Case True
                                    Case flag1 = "Y" And flag2 = "Y" And flag3 = "Y"
                                        g_formname = CCMFormConstants.NOCHARGEEKYCVCHALLpVCHFORM
                                    Case flag2 = "Y" And flag3 = "Y"
                                        g_formname = CCMFormConstants.NOCHARGEVCHALLPVCHFORM
                                    Case flag1 = "Y" And flag2 = "Y"
                                        g_formname = CCMFormConstants.NOCHARGEEKYCVCHALL
                                    Case flag1 = "Y" And flag3 = "Y"
                                        g_formname = CCMFormConstants.NOCHARGEEKYCpVCHFORM
                                    Case flag1 = "Y"
                                        g_formname = CCMFormConstants.NOCHARGEEKYC
                                    Case flag2 = "Y"
                                        g_formname = CCMFormConstants.NOCHARGEVCHALL
                                    Case flag3 = "Y"
                                        g_formname = CCMFormConstants.NOCHARGEPVCHFORM
                                End Select
                                Dim formpath As String = ""
                                formpath = Application.StartupPath & CCMFormConstants.finalpdfformpath & g_formname
                                If Not IO.File.Exists(formpath) Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show(CCMFormConstants.filenotfound & formpath)
                                    gblnclosestatus = True
                                    Exit Sub
                                End If
                        End Select
                    End If
                    '----------------------Agreement Checking-----------------
                    If g_digioyesno = True Then
                        ' Checked only when g_digioyesno is True; the same path is later used as
                        ' the agreement form path.
                        g_agreementpath = Application.StartupPath & CCMFormConstants.efacilitiyagreementpath
                        If Not IO.File.Exists(g_agreementpath) Then
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMFormConstants.filenotfound & g_agreementpath)
                            gblnclosestatus = True
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        ' Reached on every path that did not exit above, including when gRuningDigio is False or
        ' the flag query returned no row.
        Timer1.Start()
    End Sub

#Region "CheckPdfPAgeCount"
    'Check Total Pdf page count
    Private Function GetPdfPageCount(ByVal icondition As String, ByVal iPageno As Integer) As String
        ' Takes the form content in icondition and, when the PDF has more pages than the last
        ' column caption of gServerlevel's table, appends one formatted entry for each extra page.
        ' Any error is reported and the function returns what it has built so far, usually an
        ' empty string.
        Dim pdfPageCount As String = String.Empty
        Try
            Dim dtblstatename As System.Data.DataTable = gServerlevel(icondition)
            If dtblstatename IsNot Nothing AndAlso dtblstatename.Columns.Count > 0 Then
                Dim gsb As New StringBuilder
                ' The caption of the last column is the starting page number; a caption that is
                ' not a number, or is above 32767, throws in Convert.ToInt16.
                Dim a2 As String = dtblstatename.Columns(dtblstatename.Columns.Count - 1).Caption
                Dim a1 As Integer = Convert.ToInt16(a2)
                Dim blnappand As Boolean = False
                Dim wServername As String = String.Empty
                ' The text file read below is required; without it, or when it is blank, an
                ' exception is raised and reported, and the result stays empty.
                If Not IO.File.Exists(Application.StartupPath & CCMFormConstants.strsmsContent) Then
                    Throw New Exception(CCMFormConstants.pageCountExp)
                End If

                wServername = IO.File.ReadAllText(Application.StartupPath & CCMFormConstants.strsmsContent)
                If Not String.IsNullOrWhiteSpace(wServername) Then
                    ' Example: a1 = 3 and iPageno = 5 run the loop twice. The header is written
                    ' once, then page 4 gets the EKYCpdffilename1 entry because 4 < 5, and page 5,
                    ' the last, gets the POAcontenttypename1 entry.
                    If a1 < iPageno Then
                        For i As Integer = a1 To iPageno - 1
                            a1 += 1
                            If Not blnappand Then
                                blnappand = True
                                gsb.AppendFormat(CCMFormConstants.strpagerangelist, Environment.NewLine)
                            End If
                            gsb.AppendFormat(CCMFormConstants.htmlEmail1, a1.ToString(), CCMFormConstants.thtmlEmail1, Environment.NewLine)
                            gsb.AppendFormat(CCMFormConstants.htmlEmail, wServername, Environment.NewLine)
                            If a1 < iPageno Then
                                gsb.AppendFormat(CCMFormConstants.htmlEmail2, CCMFormConstants.EKYCpdffilename1, Environment.NewLine)
                            Else
                                gsb.AppendFormat(CCMFormConstants.htmlEmail2, CCMFormConstants.POAcontenttypename1, Environment.NewLine)
                            End If
                        Next
                        ' pdfPageCount is still empty here, so the result is the form content
                        ' followed by the page entries.
                        pdfPageCount += icondition & gsb.ToString
                    Else
                        ' No extra pages: the form content is returned unchanged.
                        pdfPageCount = icondition
                    End If

                Else
                    Throw New Exception(CCMFormConstants.docNoteFound)
                End If

            End If
        Catch ex As Exception
            ProjectException(ex, Me)
        End Try
        Return pdfPageCount
    End Function

#End Region
    'Function to fetch files from the server for merging
    Private Sub FetchFilesList()
        Dim dsetfilesqry As New clsquery()
        Dim objds As New DataSet
        ' Mode 1 of comrptEkycfinalpdf returns the record data for the form code; table 0 replaces
        ' the shared table for all later passes of the tick.
        objds = dsetfilesqry.comrptEkycfinalpdf(1, "", "", m_formcode)
        dtblEmailFinaldata = objds.Tables(0)
    End Sub

    ''' <summary>
    ''' Exports the merged format to PDF under fresh file names. For every kind but COMPVCHFORM,
    ''' AppendFile then merges the export with the stored attachments into the final file. Returns
    ''' False when there is no data or on any error.
    ''' </summary>
    Private Function cls_attachfiletoemailformat() As Boolean
        Try
            Dim strstampdocno As String = String.Empty
            ' No rows means nothing to merge; the timer is stopped and the caller closes the form.
            If dtblEmailFinaldata.Rows.Count = 0 Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMFormConstants.msg_noDatainitialdoc, Me.Text)
                Timer1.Stop()
                Return False
            End If

            If g_Formparameter <> CCMFormConstants.COMPVCHFORM Then
                ' Names combine the prefix, form code, document kind, a second-level timestamp and
                ' Now.Ticks, so two passes in the same second still get different names.
                goutputcopyfile = CCMFormConstants.finalpdfprefix & Trim(m_formcode) & g_Formparameter & Now.ToString("yyyyMMddHHmmss") & Now.Ticks & CCMFormConstants.copypdfsuffix
                goutputfile = CCMFormConstants.finalpdfprefix & Trim(m_formcode) & g_Formparameter & Now.ToString("yyyyMMddHHmmss") & Now.Ticks & CCMFormConstants.finalpdfsuffix
                ' The copy file is only an intermediate: AppendFile reads it and then deletes it.
                rchTextEmailFormat.ExportToPdf(g_link & goutputcopyfile)
                If Not AppendFile(g_link & goutputcopyfile, g_link & goutputfile) Then
                    Return False
                End If
            Else
                ' COMPVCHFORM documents get no attachments, so the export is written straight to
                ' the final name.
                goutputfile = CCMFormConstants.finalpdfprefix & Trim(m_formcode) & g_Formparameter & Now.ToString("yyyyMMddHHmmss") & Now.Ticks & CCMFormConstants.finalpdfsuffix
                rchTextEmailFormat.ExportToPdf(g_link & goutputfile)
            End If
            Return True
        Catch ex As Exception
            ProjectException(ex, Me)
            Timer1.Stop()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the final PDF: the pages of the exported format first, then each stored attachment
    ''' from query mode 3, either as imported PDF pages or as a scaled image on its own page. The
    ''' goutputfile parameter shadows the field and is the full output path. Returns False after
    ''' reporting any error.
    ''' </summary>
    Private Function AppendFile(ByVal inputpdffilename As String, ByVal goutputfile As String) As Boolean

        Dim loadname As String = ""
        Dim j As Integer = 0
        Dim dsetmergefiles As New DataTable
        Dim documentpdf As iTextSharp.text.Document
        Dim writerpdf As PdfWriter
        Dim readerpdf As PdfReader
        Dim blobstreams As Byte()
        Dim streamimage As MemoryStream
        Dim imgnetworks1 As iTextSharp.text.Image
        Dim gsetimageheight As Integer
        Dim fspdf As FileStream = Nothing

        Try

            loadname = ""
            loadname = objEkyc.getesignfinalpdf(3, m_formcode, "", "", "", "", g_Formparameter, 0)

            ' For the agreement kind, the order constant is appended to the attachment query.
            If g_Formparameter = CCMFormConstants.closeagreemrntvalue Then
                loadname = loadname + CCMFormConstants.order1
            End If
            ' As in the constructor, a random number is appended and the query text encrypted with
            ' the key constant before it is run, here when ActivationStatus equals 1.
            If ActivationStatus = 1 Then
                SerialnoRand = Rnd()
                loadname &= CCMFormConstants.sqlcritiriaand & SerialnoRand
                Logger.WriteLog(LogCategory.CWF, "org client is   : " & loadname)
                loadname = CommonCryptoEngine.EncryptSql(loadname, CCMFormConstants.sqlkycvalue)
            End If
            dsetmergefiles = SelectTransactionSpecifyinstring(loadname, ActivationStatus)

            ' -------------------------loading begings-----------------
            readerpdf = New PdfReader(inputpdffilename)
            ' Opening the reader first makes an unreadable input fail into the Catch before the
            ' output file is created; the reader itself is not used again.
            readerpdf.Close()
            documentpdf = New iTextSharp.text.Document()
            ' OpenOrCreate reuses an existing file of the same name; the timestamp and tick parts
            ' of the name keep each pass's file distinct.
            fspdf = New FileStream(goutputfile, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            writerpdf = PdfWriter.GetInstance(documentpdf, fspdf)
            documentpdf.Open()
            AddPdf(inputpdffilename, documentpdf, writerpdf, False, Nothing, "")

            For m As Integer = 0 To dsetmergefiles.Rows.Count - 1
                j = m
                Dim contenttype As String = UCase(dsetmergefiles.Rows(m).Item(CCMFormConstants.INDIVI_Col_OVALORIPRES).ToString.Trim)

                ' The content type is upper-cased and searched for the marker constant. A match at
                ' index 0 counts as not found, so such a row goes to the image branch.
                If UCase(contenttype).IndexOf(CCMFormConstants.onecharacter) > 0 Then
                    blobstreams = TryCast(dsetmergefiles.Rows(m).Item(CCMFormConstants.imagecolumn), Byte())
                    streamimage = New MemoryStream(blobstreams)
                    '' Add PDF to the original PDF document
                    Dim inpdfimage As String = ""
                    AddPdf(inpdfimage, documentpdf, writerpdf, True, streamimage, "")
                Else
                    'written image into pDF border 
                    Dim bStream As Byte() = TryCast(dsetmergefiles.Rows(m).Item(CCMFormConstants.imagecolumn), Byte())
                    Dim pitmgstreams As MemoryStream = New MemoryStream(bStream)

                    Dim imgnetworks As System.Drawing.Image = System.Drawing.Image.FromStream(pitmgstreams)

                    ' Integer / Integer gives a Double that is rounded to the nearest integer on
                    ' assignment, with halves going to the even number, so a 1001-pixel width
                    ' gives 500.
                    Dim scalewidth As Integer = (imgnetworks.Width / 2)
                    gsetimageheight = (imgnetworks.Height / 2)
                    ' An image smaller than half the page in both directions keeps its own size;
                    ' otherwise the divisor loop below picks the size.
                    If imgnetworks.Width < documentpdf.PageSize.Width / 2 And imgnetworks.Height < documentpdf.PageSize.Height / 2 Then
                        scalewidth = imgnetworks.Width
                        gsetimageheight = imgnetworks.Height
                    Else
                        For j = 2 To 10
                            ' For example, a 3000x4000 image on a 595x842 page fails at divisors 2
                            ' to 5 and fits at 6, as 500x667. If no divisor up to 10 fits, the
                            ' width and height stay at half the original.
                            If imgnetworks.Width / j < documentpdf.PageSize.Width - 50 And imgnetworks.Height / j < documentpdf.PageSize.Height - 50 Then
                                scalewidth = imgnetworks.Width / j
                                gsetimageheight = imgnetworks.Height / j
                                Exit For
                            End If
                        Next
                    End If

                    ' The image is redrawn at the chosen size before being handed to iTextSharp as
                    ' JPEG data.
                    Dim imgnetworkslogo As New Bitmap(imgnetworks, New Size(scalewidth, gsetimageheight))

                    imgnetworks1 = iTextSharp.text.Image.GetInstance(imgnetworkslogo, System.Drawing.Imaging.ImageFormat.Jpeg)

                    ' The page size is set to its current value, so image pages keep the size of
                    ' the page before them.
                    documentpdf.SetPageSize(New iTextSharp.text.Rectangle(documentpdf.PageSize.Width, documentpdf.PageSize.Height))

                    ' Each image starts a new page and is placed by Document.Add at the document's
                    ' margins.
                    Dim kl As Boolean = documentpdf.NewPage()
                    Dim mm As Boolean = documentpdf.Add(imgnetworks1)

                End If
            Next
            ' Closing the document finishes the PDF; only then is the output complete enough to be
            ' loaded by the viewer.
            documentpdf.Close()
            ' The intermediate export is deleted only after a full merge; on error it stays in the
            ' folder.
            IO.File.Delete(inputpdffilename)
            PdfViewer1.LoadDocument(goutputfile)
            Return True
        Catch ex As Exception
            ' Cleanup on failure closes the document if it is open and releases the output stream
            ' before the error is shown, so the file handle does not stay held.
            Try
                If documentpdf IsNot Nothing AndAlso documentpdf.IsOpen() Then documentpdf.Close()
            Catch
            End Try
            If fspdf IsNot Nothing Then fspdf.Dispose()
            Dim result As DialogResult = ShowMessage("", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            ProjectException(ex, Me)
            Timer1.Stop()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs query mode 4 and reports whether the first cell of the result equals the literal below,
    ''' storing the answer in gblnackstatus as well.
    ''' </summary>
    Private Function pdftoPDF() As Boolean
        Dim g_result As String = ""
        g_result = objEkyc.getesignfinalpdf(4, m_formcode, "", "", "", "", "", ActivationStatus)
        Dim dtbl As DataTable = SelectTransactionSpecifyinstring(g_result, ActivationStatus)
        ' Rows(0) on an empty result throws to the caller's Catch. Only the exact value
        ' "ZENSATRO", in any case, yields True.
        If dtbl.Rows(0).Item(0).ToString().Trim() = "ZENSATRO" Then
            gblnackstatus = True
        Else
            gblnackstatus = False
        End If
        Return gblnackstatus
    End Function

    'Replace the image placeholders of the format with the stored images
    Private Sub cls_replaceimagesinformat()
        ' Replaces placeholder text in the merged format with pictures: stored images from mode 5,
        ' signatures from mode 7, and two fixed icons for the checked and unchecked markers. The
        ' result is saved and reloaded into rchTextEmailFormat so that the later PDF export uses
        ' it. Errors are only reported, so PdfMerger goes on with whatever the control holds.
        Try
            Dim dtblimages As New System.Data.DataTable
            Dim strimagesql As String = String.Empty
            strimagesql = objEkyc.getesignfinalpdf(5, m_formcode, "", "", "", "", "", ActivationStatus)
            dtblimages = SelectTransactionSpecifyinstring(strimagesql, ActivationStatus)
            ' Two files per form code and kind: the input copy saved from the control and the
            ' output after replacement.
            Dim gocopyinputfileFullpath As String = g_link & CCMFormConstants.imageFirstNo & m_formcode & g_Formparameter & ".rtf"
            Dim goutputfilecopyFullpath As String = g_link & CCMFormConstants.imageThirdstr & m_formcode & g_Formparameter & ".rtf"
            ' The control's content is saved to a file and loaded into a separate document server,
            ' where the search and replace is done.
            rchTextEmailFormat.SaveDocument(gocopyinputfileFullpath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            Dim svr As New DevExpress.XtraRichEdit.RichEditDocumentServer()
            Dim ret As Boolean = svr.LoadDocument(gocopyinputfileFullpath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)

            Dim doc As DevExpress.XtraRichEdit.API.Native.Document = svr.Document
            For m As Integer = 0 To dtblimages.Rows.Count - 1
                Dim bytes As Byte() = TryCast(dtblimages.Rows(m).Item(CCMFormConstants.imagecolumn), Byte())
                Dim stre As New MemoryStream(bytes)
                Dim imgnetworkslogo As Image = Image.FromStream(stre)
                ' Every stored image is drawn at 75 by 75 pixels, whatever its original size.
                Dim gimage As New Bitmap(imgnetworkslogo, New Size(75, 75))
                Dim sImageToFind As String = dtblimages.Rows(m).Item(CCMFormConstants.imagefindcolumn).ToString.Trim
                ' All matches are found before any change; each match then gets the image at its
                ' start, and only after all insertions are the matched texts deleted.
                Dim r As DevExpress.XtraRichEdit.API.Native.DocumentRange() = doc.FindAll(sImageToFind, DevExpress.XtraRichEdit.API.Native.SearchOptions.None)

                For Each rr As DevExpress.XtraRichEdit.API.Native.DocumentRange In r
                    Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = rr.Start
                    Dim inlineSignature As DevExpress.XtraRichEdit.API.Native.DocumentImage = doc.Images.Insert(pos, DevExpress.XtraRichEdit.API.Native.DocumentImageSource.FromImage(gimage))
                Next

                For Each rr As DevExpress.XtraRichEdit.API.Native.DocumentRange In r
                    doc.Delete(rr)
                Next
            Next

            strimagesql = ""
            dtblimages = Nothing
            ' Same replacement as above for signatures, read from mode 7 with the placeholder
            ' taken from the sign column.
            strimagesql = objEkyc.getesignfinalpdf(7, m_formcode, "", "", "", "", "", ActivationStatus)
            dtblimages = SelectTransactionSpecifyinstring(strimagesql, ActivationStatus)
            For m As Integer = 0 To dtblimages.Rows.Count - 1
                Dim bytes As Byte() = TryCast(dtblimages.Rows(m).Item(CCMFormConstants.imagecolumn), Byte())
                Dim stre As New MemoryStream(bytes)
                Dim imgnetworkslogo As Image = Image.FromStream(stre)
                Dim gimage As New Bitmap(imgnetworkslogo, New Size(75, 75))
                Dim sImageToFind As String = dtblimages.Rows(m).Item(CCMFormConstants.signfindcolumn).ToString.Trim
                Dim r As DevExpress.XtraRichEdit.API.Native.DocumentRange() = doc.FindAll(sImageToFind, DevExpress.XtraRichEdit.API.Native.SearchOptions.None)

                For Each rr As DevExpress.XtraRichEdit.API.Native.DocumentRange In r
                    Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = rr.Start
                    Dim inlineSignature As DevExpress.XtraRichEdit.API.Native.DocumentImage = doc.Images.Insert(pos, DevExpress.XtraRichEdit.API.Native.DocumentImageSource.FromImage(gimage))
                Next

                For Each rr As DevExpress.XtraRichEdit.API.Native.DocumentRange In r
                    doc.Delete(rr)
                Next
            Next

            Dim selectedstring As String = CCMFormConstants.checkeditem
            ' Checked markers get image 1 of imgcollection at 20 by 20 pixels, unchecked markers
            ' image 0.
            Dim graycolorbitmap As System.Drawing.Bitmap = New System.Drawing.Bitmap(imgcollection.Images(1), New Size(20, 20))
            Dim r4 As DevExpress.XtraRichEdit.API.Native.DocumentRange() = doc.FindAll(selectedstring, DevExpress.XtraRichEdit.API.Native.SearchOptions.None)

            For Each rr As DevExpress.XtraRichEdit.API.Native.DocumentRange In r4
                Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = rr.Start
                Dim inlineSignature As DevExpress.XtraRichEdit.API.Native.DocumentImage = doc.Images.Insert(pos, DevExpress.XtraRichEdit.API.Native.DocumentImageSource.FromImage(graycolorbitmap))
            Next

            For Each rr As DevExpress.XtraRichEdit.API.Native.DocumentRange In r4
                doc.Delete(rr)
            Next

            Dim selectedstring1 As String = CCMFormConstants.uncheckedItem
            Dim bluecolorbitmap As System.Drawing.Bitmap = New System.Drawing.Bitmap(imgcollection.Images(0), New Size(20, 20))
            Dim r5 As DevExpress.XtraRichEdit.API.Native.DocumentRange() = doc.FindAll(selectedstring1, DevExpress.XtraRichEdit.API.Native.SearchOptions.None)

            For Each rr As DevExpress.XtraRichEdit.API.Native.DocumentRange In r5
                Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = rr.Start
                Dim inlineSignature As DevExpress.XtraRichEdit.API.Native.DocumentImage = doc.Images.Insert(pos, DevExpress.XtraRichEdit.API.Native.DocumentImageSource.FromImage(bluecolorbitmap))
            Next

            For Each rr As DevExpress.XtraRichEdit.API.Native.DocumentRange In r5
                doc.Delete(rr)
            Next

            doc.SaveDocument(goutputfilecopyFullpath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            ' Reloading the replaced file is what carries the pictures into rchTextEmailFormat for
            ' the export in cls_attachfiletoemailformat.
            Dim d As Boolean = rchTextEmailFormat.LoadDocument(goutputfilecopyFullpath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
        Catch ex As Exception
            ProjectException(ex, Me)
            Timer1.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Counts the files directly inside the folder; subfolders are not searched.
    ''' </summary>
    Public Function GetPageCount(ByVal sFolderPath As String) As Integer
        Dim icount As Integer = 0
        Dim files As String() = Directory.GetFiles(sFolderPath)
        For i As Integer = 0 To files.Length - 1
            Dim sfile As String = files(i)
            Dim finfo As New FileInfo(sfile)
            icount += 1
        Next
        Return icount
    End Function

    ''' <summary>
    ''' Copies pages of a PDF, read from a file or from lostream when lbfromstream is True, into the
    ''' open document, one new page each. A non-empty ipagelist, a comma list of page numbers,
    ''' limits the copy to those pages. Errors are rethrown to the caller.
    ''' </summary>
    Public Sub AddPdf(ByVal sInFilePath As String, ByRef oPdfDoc As iTextSharp.text.Document, ByRef oPdfWriter As PdfWriter, ByVal lbfromstream As Boolean, ByVal lostream As Stream, Optional ByRef ipagelist As String = "")
        Dim cb As PdfContentByte
        Dim reader As PdfReader = Nothing
        Dim pagecount, currentpage As Integer
        Dim pages As String() = Nothing
        Try
            cb = oPdfWriter.DirectContent
            ' AppendFile uses the stream form for attachments stored in the database and the file
            ' form for the exported format.
            If lbfromstream Then
                reader = New PdfReader(lostream)
            Else
                Try
                    ' A read failure is only shown here, which leaves reader as Nothing. The
                    ' NumberOfPages call below then throws into the outer Catch, which passes it
                    ' on to AppendFile.
                    reader = New PdfReader(sInFilePath)
                Catch ex As Exception
                    MsgBox(ex.Message & CCMFormConstants.pdfreaderror & sInFilePath)
                End Try
            End If
            ' pagecount holds the last index from zero; currentpage is raised before use, so pages
            ' 1 to NumberOfPages are copied. Example: 3 pages give pagecount 2 and visit pages 1,
            ' 2 and 3, stopping when currentpage 3 exceeds 2.
            pagecount = reader.NumberOfPages - 1
            currentpage = 0
            If ipagelist <> "" Then
                ' The list is split on commas without trimming, so "1,3" selects pages 1 and 3,
                ' while in "1, 3" the entry " 3" matches no page.
                pages = ipagelist.ToString().Split(New Char() {","c})
            End If
            Do Until currentpage > pagecount
                currentpage += 1
                If ipagelist <> "" AndAlso (pages.Count() > 0 AndAlso Not pages.Contains(CStr(currentpage))) Then
                    'page is not in the requested page list
                Else
                    Dim rotation As Integer = reader.GetPageRotation(currentpage)
                    Dim page As PdfImportedPage = oPdfWriter.GetImportedPage(reader, currentpage)
                    ' The page size is set before NewPage, so the new page takes the imported
                    ' page's rotated size.
                    Dim blnsize As Boolean = oPdfDoc.SetPageSize(reader.GetPageSizeWithRotation(currentpage))
                    Dim blnpage As Boolean = oPdfDoc.NewPage()
                    ' A page rotated by 90 or 270 degrees is drawn with a matrix that turns it
                    ' back and shifts it up by its rotated height; any other rotation is drawn
                    ' unchanged.
                    If rotation = 90 Or rotation = 270 Then
                        cb.AddTemplate(page, 0, -1, 1, 0, 0, reader.GetPageSizeWithRotation(currentpage).Height)
                    Else
                        cb.AddTemplate(page, 1, 0, 0, 1, 0, 0)
                    End If
                End If
            Loop
            reader.Close()
        Catch ex As Exception
            ' AppendFile's Catch reports the error, stops the timer and fails the merge.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Puts one image file on a new page sized exactly to the image, drawn at position (1, 1);
    ''' errors are reported and stop the timer.
    ''' </summary>
    Public Sub AddImage(ByVal sInFilePath As String, ByRef oPdfDoc As iTextSharp.text.Document, ByRef oPdfWriter As PdfWriter, ByVal sExt As String)
        Try

            Dim cb As PdfContentByte = oPdfWriter.DirectContent


            Dim img As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(sInFilePath)

            img.SetAbsolutePosition(1, 1)
            Dim hj1 As Boolean = oPdfDoc.SetPageSize(New iTextSharp.text.Rectangle(img.Width, img.Height))
            Dim hj As Boolean = oPdfDoc.NewPage()
            cb.AddImage(img)


        Catch ex As Exception
            ProjectException(ex, Me)
            Timer1.Stop()
        End Try
    End Sub


    'Function to send the final pdf for signing and build the document links
    Private Function cls_createtextimage() As Boolean
        ' Registers the final PDF of the current pass and builds its link. COMPVCHFORM uses a
        ' stamp document id, the Logdet branch code uses the compliance server, and any other
        ' branch code uploads the file to the e-KYC service. The link is added to gDocumentid, and
        ' every early exit returns False.
        Try
            ' The function name is the return variable; setting it False first makes each Exit
            ' Function below return False.
            cls_createtextimage = False
            Dim sdokumentid As String = ""
            Dim strApplicationNumber As String = ""
            Dim strEsignNumber As String = ""

            Logger.WriteLog(LogCategory.CWF, "rich text path  :" & g_reqbranchcode)

            ' COMPVCHFORM always takes this branch, so the COMPVCHFORM tests in the other branches
            ' are never true.
            If g_Formparameter = CCMFormConstants.COMPVCHFORM Then
                Dim uld As New clientlevel.Cliole
                uld.CCMInitconnection(ServerName(0), UserName, Password)
                Logger.WriteLog(LogCategory.CWF, "Server Initiated texted :" & uld.gcErrormessage)
                ' A new connection is opened for this call; as in the constructor, only the first
                ' two characters of the error message are compared with the success code.
                If (uld.gcErrormessage).Substring(0, 2) <> cls_license.SUCCESS Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(cls_license.msg_servernotinitiated & uld.gcErrormessage, Me.Text)
                    Timer1.Stop()
                    Exit Function
                End If
                Dim ObjEkycService As New newekyc.newekycdata
                ' The final PDF is sent as Base64 text along with the application number, mail
                ' address and stamp number from row 0.
                Dim uf() As Byte = System.IO.File.ReadAllBytes(g_link & goutputfile)
                Dim base64Data As String = System.Convert.ToBase64String(uf)
                strApplicationNumber = Trim(CStr(dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.applicationnumbercolumn)))
                strEsignNumber = Trim(CStr(dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.emailcolumn)))
                g_stampnumber = Trim(CStr(dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.strmailrecipient)))
                Dim str_requestId As String = String.Empty
                Logger.WriteLog(LogCategory.CWF, "Digio flag test : " & g_Formparameter)
                Logger.WriteLog(LogCategory.CWF, "Digio flag test : " & CStr(gRuningDigio))
                Dim strdocid As String = ""
                strdocid = ObjEkycService.getStampDocumentid(uld, m_formcode, goutputfile, strEsignNumber, strApplicationNumber, base64Data, g_stampnumber, True, "")
                If (uld.gcErrormessage).Substring(0, 2) <> cls_license.SUCCESS Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(cls_license.msg_pdfservernotauthinett & uld.gcErrormessage, Me.Text)
                    Timer1.Stop()
                    Exit Function
                End If
                sdokumentid = strdocid
                ' This branch appends its link here and skips the separator logic at the end of
                ' the function.
                gDocumentid &= CCMFormConstants.doclinkseparator & sdokumentid
            Else
                If g_reqbranchcode = CCMFormConstants.Logdet Then
                    Dim uldcompliance As New clientlevel.Cliole
                    ' The compliance server, user and password are stored encrypted and decrypted
                    ' with separate key constants just for this connection.
                    Dim sResponse As String = uldcompliance.CCMInitconnection(CryptingEngine.Decrypt(s_complianceserver, CCMFormConstants.credentials), CryptingEngine.Decrypt(s_complianceuser, CCMFormConstants.credentials1), CryptingEngine.Decrypt(s_compliancepassword, CCMFormConstants.credentials2))
                    Logger.WriteLog(LogCategory.CWF, "Server Initiated texted :" & uldcompliance.gcErrormessage)
                    If (uldcompliance.gcErrormessage).Substring(0, 2) <> cls_license.SUCCESS Then
                        Dim result1 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(cls_license.msg_servernotinitiated & uldcompliance.gcErrormessage, Me.Text)
                        Timer1.Stop()
                        Exit Function
                    End If
                    Dim objEkycdata As New ekyc.ekycdata
                    Dim ObjEkycService As New newekyc.newekycdata
                    Dim uf() As Byte = System.IO.File.ReadAllBytes(g_link & goutputfile)
                    Dim base64Data As String = System.Convert.ToBase64String(uf)
                    strApplicationNumber = Trim(CStr(dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.applicationnumbercolumn)))
                    g_stampnumber = Trim(CStr(dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.strmailrecipient)))
                    strEsignNumber = Trim(CStr(dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.emailcolumn)))
                    uldcompliance.gcFirmnumber = gFirmnumber
                    Dim strformcontent As String = String.Empty
                    Dim strpagelist As String = String.Empty
                    Logger.WriteLog(LogCategory.CWF, "Digio flag test : " & g_Formparameter)
                    Logger.WriteLog(LogCategory.CWF, "Digio flag test : " & CStr(gRuningDigio))
                    ' When gRuningDigio is True, the text of a form file and the page count of the
                    ' final PDF are combined by GetPdfPageCount into the page list sent with the
                    ' document.
                    If gRuningDigio Then
                        Dim strformpath As String = ""
                        ' With g_uchalyesno, a missing form file ends the function; in the else
                        ' branch a missing file only leaves the form content empty.
                        If g_uchalyesno Then
                            If g_Formparameter = CCMFormConstants.closeagreemrntvalue Then
                                strformpath = Application.StartupPath & CCMFormConstants.agreementuchalpath
                                Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logformpath & strformpath)
                            ElseIf g_Formparameter = CCMFormConstants.COMPVCHFORM Then
                                strformpath = Application.StartupPath & CCMFormConstants.compuchalpath
                                Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logformpath & strformpath)
                            Else
                                strformpath = Application.StartupPath & CCMFormConstants.uchalformpath & g_formname
                            End If
                            If Not IO.File.Exists(strformpath) Then
                                Dim result2 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMFormConstants.filenotfound & strformpath)
                                Exit Function
                            End If
                        Else
                            If g_Formparameter = CCMFormConstants.closeagreemrntvalue Then
                                strformpath = g_agreementpath
                            ElseIf g_Formparameter = CCMFormConstants.COMPVCHFORM Then
                                strformpath = Application.StartupPath & CCMFormConstants.compformpath
                                Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logformpath & strformpath)
                            Else
                                strformpath = Application.StartupPath & CCMFormConstants.finalpdfformpath & g_formname
                            End If
                        End If
                        Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logformpath & strformpath)
                        ' A form path that does not exist leaves strformcontent empty, and
                        ' GetPdfPageCount then works on empty content.
                        If IO.File.Exists(strformpath) Then
                            strformcontent = IO.File.ReadAllText(strformpath)
                        End If
                        Dim pagecount As Integer = 0
                        ' The page count comes from a separate PDF processor that opens the final
                        ' file; if the file is missing the count stays 0 and no page entries are
                        ' added.
                        Dim pdfprocessor As New DevExpress.Pdf.PdfDocumentProcessor()
                        If IO.File.Exists(g_link & goutputfile) Then
                            pdfprocessor.AppendDocument(g_link & goutputfile)
                            pagecount = pdfprocessor.Document.Pages.Count
                        End If
                        If g_Formparameter <> CCMFormConstants.COMPVCHFORM Then
                            strpagelist = GetPdfPageCount(strformcontent, pagecount)
                        End If
                    End If
                    Dim blnackstatus As Boolean = pdftoPDF()
                    Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logformcontent & strformcontent)
                    Dim strdocid As String = ""
                    ' g_uchalyesno decides which service call makes the document id: the e-stamp
                    ' call takes the full file path, the other takes the bare name, the Base64
                    ' data and the acknowledgement from pdftoPDF.
                    If g_uchalyesno Then
                        strdocid = ObjEkycService.getDigioEStampDocumentid(uldcompliance, m_formcode, g_link & goutputfile, strEsignNumber, strApplicationNumber, g_stampnumber, True, strpagelist)
                    Else
                        strdocid = objEkycdata.getDocumentid(uldcompliance, goutputfile, strApplicationNumber, base64Data, g_stampnumber, blnackstatus, True, False, "", strpagelist)
                    End If
                    If (uldcompliance.gcErrormessage).Substring(0, 2) <> cls_license.SUCCESS Then
                        Dim result3 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(cls_license.msg_pdfservernotauthinett & uldcompliance.gcErrormessage, Me.Text)
                        Timer1.Stop()
                        Exit Function
                    End If
                    ' Doctype by kind: PVCH, agreement and COMPVCHFORM get their own constants;
                    ' any other kind, including the empty one of the single-pass mode, gets the
                    ' success code.
                    Dim strdoctype As String = ""
                    If g_Formparameter = CCMFormConstants.pvchformvalue Then
                        strdoctype = CCMFormConstants.doctypepvch
                    ElseIf g_Formparameter = CCMFormConstants.closeagreemrntvalue Then
                        strdoctype = CCMFormConstants.doctypeagreement
                    ElseIf g_Formparameter = CCMFormConstants.COMPVCHFORM Then
                        strdoctype = CCMFormConstants.doctypecomp
                    Else
                        strdoctype = cls_license.SUCCESS
                    End If
                    Dim strlogtype As String = CCMFormConstants.Logdet
                    Dim logsp As String = ""
                    ' Mode 6 writes a log row with the doctype, the returned document id and the
                    ' Logdet log type; a failed write stops the pass before any link is built.
                    logsp = objEkyc.getesignfinalpdf(6, m_formcode, "", strdoctype, strdocid, strlogtype, "", ActivationStatus)
                    Dim dd As Integer = 0
                    Try
                        dd = ExecuteTransactionSpecifyinstring(logsp, ActivationStatus)
                    Catch ex1 As Exception
                        Dim result4 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMFormConstants.msg_logupdatefailed & ex1.Message, Me.Text)
                        Timer1.Stop()
                        Exit Function
                    End Try
                    ' An eight-character random code is put into the link through the random-code
                    ' tag.
                    Dim randomcode As Object = GetRandomString()
                    Dim strsignurl As String = g_ekycflag & CCMFormConstants.signurlsuffix
                    Dim strstatusurl As String = g_ekycflag & CCMFormConstants.statusurlsuffix
                    ' Each tag of the template is replaced in turn; a tag missing from the
                    ' template simply leaves that value out of the link.
                    sdokumentid = g_finalpdfcreateflag.Replace(CCMFormConstants.tagdocumentid, strdocid).Replace(CCMFormConstants.tagrandomcode, CStr(randomcode)).Replace(CCMFormConstants.tagapplicationnumber, strApplicationNumber).Replace(CCMFormConstants.tagsignurl, strsignurl).Replace(CCMFormConstants.tagstatusurl, strstatusurl)
                    Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logdocumentlink & sdokumentid)
                    gaDocumentid.Add(g_link & goutputfile)
                Else
                    ' Upload branch: the file bytes go to the service at g_ekycflag plus the
                    ' service path, and the reply must trim to the success code.
                    Dim ekycendpoint As New EndpointAddress(g_ekycflag & CCMFormConstants.ekycservicepath)
                    Dim ekycclient As WindowsApplication1.IxtaNorService.Service1Client = CreateIxtaNorServiceClient(g_ekycflag & CCMFormConstants.ekycservicepath)
                    Dim filebytes As Byte() = System.IO.File.ReadAllBytes(g_link & goutputfile)
                    Dim struploadresult As String = ekycclient.UploadFile(goutputfile, filebytes)
                    ekycclient.Close()
                    If struploadresult.Trim() <> cls_license.SUCCESS Then
                        Dim result5 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMFormConstants.msg_uploadfailed, Me.Text)
                        Timer1.Stop()
                        Exit Function
                    End If
                    Dim strdoctype As String = ""
                    If g_Formparameter = CCMFormConstants.pvchformvalue Then
                        strdoctype = CCMFormConstants.doctypepvch
                    ElseIf g_Formparameter = CCMFormConstants.closeagreemrntvalue Then
                        strdoctype = CCMFormConstants.doctypeagreement
                    ElseIf g_Formparameter = CCMFormConstants.COMPVCHFORM Then
                        strdoctype = CCMFormConstants.doctypecomp
                    Else
                        strdoctype = cls_license.SUCCESS
                    End If
                    Logger.WriteLog(LogCategory.CWF, "Digio flag test : " & g_Formparameter)
                    Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logdoctype & strdoctype)
                    Dim strprefix As String = CCMFormConstants.uploadprefix
                    Dim strrequestid, strlogtype, logsp As String
                    Dim dd As Integer
                    ' The request id is the upload prefix followed by the current time in the
                    ' upload date format; it is logged through mode 6 like the document id above.
                    strrequestid = strprefix & DateTime.Now.ToString(CCMFormConstants.uploaddateformat)
                    strlogtype = CCMFormConstants.uploadlogtype
                    logsp = objEkyc.getesignfinalpdf(6, m_formcode, "", strdoctype, strrequestid, strlogtype, "", ActivationStatus)
                    dd = 0
                    Try
                        dd = ExecuteTransactionSpecifyinstring(logsp, ActivationStatus)
                    Catch ex1 As Exception
                        DevExpress.XtraEditors.XtraMessageBox.Show(CCMFormConstants.msg_logupdatefailed & ex1.Message, Me.Text)
                        Timer1.Stop()
                        Exit Function
                    End Try
                    ' The link points at the download address with the bare file name, the trimmed
                    ' form code and the doctype as parameters.
                    sdokumentid = g_ekycflag & CCMFormConstants.downloadurl & goutputfile & CCMFormConstants.formcodeparameter & m_formcode.ToString().Trim() & CCMFormConstants.doctypeparameter & strdoctype
                    Dim tc As Integer = gaDocumentid.Add(g_link & goutputfile)
                End If
                ' Agreement links are always appended with their own separator, even in the
                ' single-pass mode.
                If g_Formparameter = CCMFormConstants.closeagreemrntvalue Then
                    gDocumentid &= CCMFormConstants.agreementlinkseparator & sdokumentid
                Else
                    ' In the single-pass mode the link replaces gDocumentid, with the replace
                    ' token swapped; other modes append it with a separator chosen by kind, and a
                    ' kind with no separator adds nothing.
                    If g_bpiappalic Then
                        gDocumentid = sdokumentid.Replace(CCMFormConstants.replacetoken, CCMFormConstants.replacewith)
                    Else
                        If g_Formparameter = CCMFormConstants.ekycformvalue Then
                            gDocumentid &= CCMFormConstants.ekyclinkseparator & sdokumentid
                        ElseIf g_Formparameter = CCMFormConstants.pvchformvalue Then
                            gDocumentid &= CCMFormConstants.pvchlinkseparator & sdokumentid
                        ElseIf g_Formparameter = CCMFormConstants.COMPVCHFORM Then
                            gDocumentid &= CCMFormConstants.doclinkseparator & sdokumentid
                        End If
                        Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logdocumentlinks & gDocumentid)
                    End If
                End If
            End If
            cls_createtextimage = True
        Catch ex As Exception
            ProjectException(ex, Me)
            cls_createtextimage = False
            Timer1.Stop()
        End Try
    End Function

    ''' <summary>
    ''' Builds a client for the upload service on the given URL. The binding comes from
    ''' CreateBasicHttpBinding, and the client endpoint's binding timeouts are then set to 24 hours
    ''' over the 59 minutes set there.
    ''' </summary>
    Public Shared Function CreateIxtaNorServiceClient(ByVal Url As String) As WindowsApplication1.IxtaNorService.Service1Client

        Dim binding As BasicHttpBinding = CreateBasicHttpBinding(Url)

        Dim serviceEndpoint = New EndpointAddress(Url)
        Dim Client As WindowsApplication1.IxtaNorService.Service1Client = New WindowsApplication1.IxtaNorService.Service1Client(binding, serviceEndpoint)
        Client.Endpoint.Binding.OpenTimeout = TimeSpan.FromHours(24)
        Client.Endpoint.Binding.ReceiveTimeout = TimeSpan.FromHours(24)
        Client.Endpoint.Binding.SendTimeout = TimeSpan.FromHours(24)
        Client.Endpoint.Binding.CloseTimeout = TimeSpan.FromHours(24)
        Client.Endpoint.Address = serviceEndpoint


        Return Client

    End Function

    ''' <summary>
    ''' Sets message and buffer limits to Int32.MaxValue and timeouts to 59 minutes. For an https
    ''' address it sets the process-wide TLS protocols and certificate callback and switches to
    ''' transport security.
    ''' </summary>
    Public Shared Function CreateBasicHttpBinding(ByVal cUrl As String) As BasicHttpBinding
        Dim binding As New BasicHttpBinding()
        binding.MaxReceivedMessageSize = 2147483647L
        binding.MaxBufferSize = 2147483647
        binding.OpenTimeout = New TimeSpan(0, 59, 0)
        binding.CloseTimeout = New TimeSpan(0, 59, 0)
        binding.ReceiveTimeout = New TimeSpan(0, 59, 0)
        binding.SendTimeout = New TimeSpan(0, 59, 0)
        ' String.Contains is an ordinal search and is not affected by Option Compare Text, so an
        ' address with an upper-case scheme keeps the default security mode.
        If cUrl.Contains("https:") Then
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12 Or System.Net.SecurityProtocolType.Tls13
            System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
            binding.Security.Mode = BasicHttpSecurityMode.Transport
        End If
        Return binding
    End Function

    Private Shared Function CreateBasicHttpBinding1(ByVal c_url As String) As ServiceModel.BasicHttpBinding
        ' Stores the binding in the shared gBasicHttpBinding as well as returning it, so each call
        ' replaces the shared instance.
        gBasicHttpBinding = New ServiceModel.BasicHttpBinding()
        gBasicHttpBinding.MaxReceivedMessageSize = 2147483647L
        gBasicHttpBinding.ReaderQuotas.MaxArrayLength = 2147483647
        gBasicHttpBinding.ReaderQuotas.MaxStringContentLength = 2147483647
        gBasicHttpBinding.ReaderQuotas.MaxNameTableCharCount = 2147483647
        gBasicHttpBinding.ReaderQuotas.MaxDepth = 2147483647
        gBasicHttpBinding.ReaderQuotas.MaxBytesPerRead = 2147483647
        gBasicHttpBinding.MaxBufferSize = 2147483647
        gBasicHttpBinding.OpenTimeout = TimeSpan.FromHours(24)
        gBasicHttpBinding.CloseTimeout = TimeSpan.FromHours(24)
        gBasicHttpBinding.ReceiveTimeout = TimeSpan.FromHours(24)
        gBasicHttpBinding.SendTimeout = TimeSpan.FromHours(24)
        ' StreamedResponse streams replies rather than buffering them; the reader quotas are
        ' raised to Int32.MaxValue to allow large messages.
        gBasicHttpBinding.TransferMode = ServiceModel.TransferMode.StreamedResponse
        ' Here the address is lower-cased before the check, and Expect100Continue is also turned
        ' off for the whole process.
        If c_url.ToLower().StartsWith("https:") Then
            System.Net.ServicePointManager.Expect100Continue = False
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12 Or System.Net.SecurityProtocolType.Tls13
            System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
            gBasicHttpBinding.Security.Mode = ServiceModel.BasicHttpSecurityMode.Transport
        End If

        Return gBasicHttpBinding
    End Function

    ''' <summary>
    ''' Returns True only when the certificate chain reported no policy errors, so any certificate
    ''' error makes the connection fail.
    ''' </summary>
    Public Shared Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        If sslPolicyErrors = System.Net.Security.SslPolicyErrors.None Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends the notification mail to the address in row 0, using the HTML body with field
    ''' placeholders filled from row 0 and the document links inserted. SMTP is used when
    ''' SmtpMailFlag is "Y", Outlook otherwise. Send failures are only shown in the result message;
    ''' the function returns False only for errors outside the sending block.
    ''' </summary>
    Private Function cls_notificationemail() As Boolean
        Dim lint_ownmailstatuscode As Long
        Dim IsStatusSuccess As Boolean
        Dim strfilename As Object
        Dim IsEmailSent As Boolean
        Dim objNamespace As Object
        Dim objFolder As Object
        Dim objAttachments As Object
        Dim objMailItem As Object
        Dim objRecipient As Object
        Dim intposition As Integer
        Dim strrecipient As String
        Dim lint_totalmailcount As Long
        Dim strdigiodocumnetstatusmessage, strdigiodocumentid, strrequestid, act_response As String
        Dim toemail, ccemail, stampnumber, strresult, emailbody As String
        Dim intindex, intstart As Integer
        Dim htmlbody, fieldname As String
        Dim htmlparts As String()
        Dim objmailmessage As MailMessage
        Dim objsmtp As SmtpClient
        Dim objOutlook As Microsoft.Office.Interop.Outlook.Application
        Try
            IsStatusSuccess = False
            IsEmailSent = False
            strdigiodocumnetstatusmessage = ""
            strdigiodocumentid = ""
            strrequestid = ""
            act_response = ""
            strresult = ""
            Logger.WriteLog(LogCategory.CWF, "cls_notification email ")
            ' An empty address skips sending and reports the no-address message; Rows(0) on an
            ' empty table throws into the outer Catch.
            If Len(Trim(CStr(dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.emailcolumn)))) > 0 Then
                toemail = Trim(CStr(dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.emailcolumn)))
                ccemail = Trim(dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.ccemailcolumn).ToString)
                stampnumber = Trim(CStr(dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.strmailrecipient)))
                emailbody = String.Empty
                intindex = 0
                intstart = 0
                htmlbody = ""
                fieldname = ""
                htmlbody = rchtxtEmailBody.HtmlText
                ' The field start constant is used as a regular expression pattern, with a
                ' one-second timeout; part 0 is the text before the first field.
                htmlparts = Regex.Split(htmlbody, CCMFormConstants.fieldstart, RegexOptions.None, TimeSpan.FromSeconds(1))
                For intpart As Integer = 1 To htmlparts.Count() - 1
                    ' Example: a body of "A", the start marker, "NAME", the end marker and "B"
                    ' splits into two parts, and the text of part 1 before the end marker gives
                    ' the field name NAME. A part with no end marker gives index -1 and Substring
                    ' throws into the outer Catch.
                    intindex = htmlparts(intpart).IndexOf(CCMFormConstants.fieldend, 0)
                    fieldname = htmlparts(intpart).Substring(0, intindex)
                    ' Only names that are columns of the data table are filled; other placeholders
                    ' stay in the mail as they are.
                    If dtblEmailFinaldata.Columns.Contains(fieldname) Then
                        htmlbody = htmlbody.Replace(CCMFormConstants.fieldstart & fieldname & CCMFormConstants.fieldend, dtblEmailFinaldata.Rows(0).Item(fieldname).ToString)
                    End If
                Next
                ' The placeholder is replaced only when it is found past position 0; otherwise the
                ' links are appended after a separator.
                If htmlbody.IndexOf(CCMFormConstants.doclinkplaceholder) > 0 Then
                    emailbody = htmlbody.Replace(CCMFormConstants.doclinkplaceholder, gDocumentid)
                Else
                    emailbody = htmlbody & CCMFormConstants.doclinkhtmlseparator & gDocumentid
                End If
                Try
                    If SmtpMailFlag = "Y" Then
                        objmailmessage = New MailMessage()
                        objmailmessage.From = New MailAddress(SmtpFromAddress)
                        ' To takes the address text as one MailAddress, while CC.Add accepts a
                        ' comma-separated list.
                        objmailmessage.To.Add(New MailAddress(toemail))
                        If ccemail <> "" Then objmailmessage.CC.Add(ccemail)
                        objmailmessage.Subject = g_EmailSubject
                        objmailmessage.IsBodyHtml = True
                        objmailmessage.Body = emailbody
                        Logger.WriteLog(LogCategory.CWF, "EMAIL TO TestingCheck  " & toemail)
                        objsmtp = New SmtpClient()
                        objsmtp.Credentials = New NetworkCredential(SmtpUserName, SmtpPassword)
                        objsmtp.Host = SmtpHost
                        objsmtp.Port = SmtpPort
                        objsmtp.EnableSsl = SmtpEnableSsl
                        Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logsmtpuser & SmtpUserName)
                        ' The password is written to the log only as a fixed mask.
                        Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logsmtppassword & "********")
                        Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logsmtphost & SmtpHost)
                        Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logsmtpport & CStr(SmtpPort))
                        ' This sets the TLS protocols for the whole process before the send.
                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                        objsmtp.Send(objmailmessage)
                        IsEmailSent = True
                        Logger.WriteLog(LogCategory.CWF, CCMFormConstants.logmailsent)
                    Else
                        ' Outlook is driven late-bound through CallByName, with property and
                        ' method names taken from constants.
                        objOutlook = New Microsoft.Office.Interop.Outlook.Application()
                        objNamespace = objOutlook.GetNamespace(CCMFormConstants.outlooknamespace)
                        objFolder = CallByName(objNamespace, CCMFormConstants.outlookdefaultfolder, CallType.Get, 4)
                        objMailItem = objOutlook.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
                        CallByName(objMailItem, CCMFormConstants.outlooksubject, CallType.Let, g_EmailSubject)
                        CallByName(objMailItem, CCMFormConstants.outlookbody, CallType.Let, emailbody)
                        If ccemail <> "" Then CallByName(objMailItem, "CC", CallType.Let, ccemail)
                        ' Attachments are added only when the branch code differs from Logdet;
                        ' each path in gaDocumentid is attached only if Dir finds the file.
                        If g_reqbranchcode <> CCMFormConstants.Logdet Then
                            objAttachments = CallByName(objMailItem, CCMFormConstants.outlookattachments, CallType.Get)
                            For Each strattachment As Object In gaDocumentid
                                strfilename = Dir(CStr(strattachment), FileAttribute.Normal)
                                If strfilename <> "" Then
                                    CallByName(objAttachments, CCMFormConstants.outlookadd, CallType.Method, strattachment, Reflection.Missing.Value, 1, CCMFormConstants.replacetoken)
                                End If
                            Next
                        End If
                        ' Walks the address text by position. recipientseparator is searched first
                        ' from each position and recipientseparator1 only when the first no longer
                        ' occurs. Example with S as the separator: "xSy" gives "x" at position 1,
                        ' jumps to 2, the loop step moves to 3, and the rest "y" is added last.
                        For intposition = 1 To Len(toemail)
                            If InStr(intposition, toemail, CCMFormConstants.recipientseparator, CompareMethod.Text) > 0 Then
                                strrecipient = Mid(toemail, intposition, InStr(intposition, toemail, CCMFormConstants.recipientseparator, CompareMethod.Text) - intposition)
                                objRecipient = CallByName(CallByName(objMailItem, CCMFormConstants.outlookrecipients, CallType.Get), CCMFormConstants.outlookadd, CallType.Get, strrecipient)
                                intposition = InStr(intposition, toemail, CCMFormConstants.recipientseparator, CompareMethod.Text)
                            ElseIf InStr(intposition, toemail, CCMFormConstants.recipientseparator1, CompareMethod.Text) > 0 Then
                                strrecipient = Mid(toemail, intposition, InStr(intposition, toemail, CCMFormConstants.recipientseparator1, CompareMethod.Text) - intposition)
                                objRecipient = CallByName(CallByName(objMailItem, CCMFormConstants.outlookrecipients, CallType.Get), CCMFormConstants.outlookadd, CallType.Get, strrecipient)
                                intposition = InStr(intposition, toemail, CCMFormConstants.recipientseparator1, CompareMethod.Text)
                            Else
                                strrecipient = Mid(toemail, intposition)
                                objRecipient = CallByName(CallByName(objMailItem, CCMFormConstants.outlookrecipients, CallType.Get), CCMFormConstants.outlookadd, CallType.Get, strrecipient)
                                Exit For
                            End If
                        Next
                        ' The first action constant is called on the mail item before the send
                        ' call.
                        CallByName(objMailItem, CCMFormConstants.outlookfirstaction, CallType.Method)
                        CallByName(objMailItem, CCMFormConstants.outlooksend, CallType.Method)
                    End If
                    IsStatusSuccess = True
                Catch ex1 As Exception
                    ' A send error becomes the shown result text; the function still returns True
                    ' afterwards.
                    strresult = ex1.Message
                    IsStatusSuccess = False
                End Try
            Else
                strresult = CCMFormConstants.msg_noemailid
                IsStatusSuccess = False
            End If
            If IsStatusSuccess Then
                strresult = CCMFormConstants.msg_emailsent
            End If
            ' lint_ownmailstatuscode is a local that starts at 0, so it becomes 1 and gMailCount
            ' is set to 2 on each call that gets here.
            lint_ownmailstatuscode = lint_ownmailstatuscode + 1
            gMailCount = lint_ownmailstatuscode + 1
            DevExpress.XtraEditors.XtraMessageBox.Show(strresult, CCMFormConstants.msgboxheading)
            Return True
        Catch ex As Exception
            ProjectException(ex, Me)
            Timer1.Stop()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Drives the whole job in one tick. The single-pass mode merges one document; otherwise an
    ''' e-KYC pass runs when the split, sign or e-stamp column is "Y" and a PVCH pass when the PVCH
    ''' column is "Y". Agreement and COMPVCHFORM passes follow by their flags, then the mail. Any
    ''' False result closes the form without sending the mail.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Try
            If g_bpiappalic = True Then

                g_Formparameter = ""
                ' 1,000,000 ms puts the next tick about 16.7 minutes away, so message boxes shown
                ' during the run do not let a second tick start it again; cls_closeform stops the
                ' timer at the end.
                Timer1.Interval = 1000000
                ProgressPanel1.Description = CCMFormConstants.genarationofdata
                ' Fetched once per tick; every pass below merges the same row.
                FetchFilesList()
                ' The format is loaded before g_Formparameter changes, because
                ' cls_getesignfinalpdfdetail only needs the condition while PdfMerger reads the
                ' kind.
                If cls_getesignfinalpdfdetail(CCMFormConstants.createfile) = False Then
                    cls_closeform()
                    Exit Sub
                End If
                If PdfMerger() = False Then
                    cls_closeform()
                    Exit Sub
                End If

            Else
                Timer1.Interval = 1000000
                ProgressPanel1.Description = CCMFormConstants.genarationofdata
                FetchFilesList()
                'If the Application recommeded as Go Ahead  and Approved the Created the ekyc file

                If dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.mailSplitTYpeValue) = "Y" Or dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.e104SignFlagName) = "Y" Or dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.e104EstampFlagName) = "Y" Then
                    ' Or evaluates all three columns; Rows(0) throws into the Catch when
                    ' FetchFilesList returned no rows.
                    If cls_getesignfinalpdfdetail(CCMFormConstants.createfileekyc) = False Then
                        cls_closeform()
                        Exit Sub
                    End If

                    g_Formparameter = CCMFormConstants.ekycformvalue
                    If PdfMerger() = False Then
                        cls_closeform()
                        Exit Sub
                    End If
                End If

                ' The PVCH pass runs independently of the e-KYC pass, so a record can produce both
                ' documents and both links.
                If dtblEmailFinaldata.Rows(0).Item(CCMFormConstants.e104PvchFlagName) = "Y" Then
                    If cls_getesignfinalpdfdetail(CCMFormConstants.createfilepvch) = False Then
                        cls_closeform()
                        Exit Sub
                    End If

                    g_Formparameter = CCMFormConstants.pvchformvalue
                    If PdfMerger() = False Then
                        cls_closeform()
                        Exit Sub
                    End If
                End If

            End If

            ' The agreement pass runs in both modes when g_digioyesno is True.
            If g_digioyesno = True Then
                If cls_getesignfinalpdfdetail(CCMFormConstants.createfileagreement) = False Then
                    cls_closeform()
                    Exit Sub
                End If

                g_Formparameter = CCMFormConstants.closeagreemrntvalue
                If PdfMerger() = False Then
                    cls_closeform()
                    Exit Sub
                End If
            End If

            ' The COMPVCHFORM pass comes last of the documents; its link is appended by the first
            ' branch of cls_createtextimage.
            If g_eStampyesno = True Then
                If cls_getesignfinalpdfdetail(CCMFormConstants.createfilecomp) = False Then
                    cls_closeform()
                    Exit Sub
                End If

                g_Formparameter = CCMFormConstants.COMPVCHFORM
                If PdfMerger() = False Then
                    cls_closeform()
                    Exit Sub
                End If
            End If

            ' Reached only when every enabled pass succeeded; the mail carries all links collected
            ' in gDocumentid.
            ProgressPanel1.Description = CCMFormConstants.sendingemail

            If cls_notificationemail() = False Then
                cls_closeform()
                Exit Sub
            End If

            cls_closeform()
        Catch ex As Exception
            ' An unexpected error stops the timer and allows closing but leaves the form open for
            ' the user.
            ProjectException(ex, Me)
            Timer1.Stop()
            gblnclosestatus = True
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Ends the job: stops the timer so no further tick runs, then releases and closes the form.
    ''' </summary>
    Private Sub cls_closeform()
        Timer1.Stop()
        ' The flag must be set before Close, or FormClosing would cancel it.
        gblnclosestatus = True
        GC.Collect()
        GC.SuppressFinalize(Me)
        Me.Dispose(True)
        MyBase.Close()
    End Sub

    'Merge the data into the formats and create the final pdf
    Private Function PdfMerger() As Boolean
        ' One pass of the merge: binds the shared table to both editors, swaps image placeholders,
        ' exports and merges the PDF, then registers it. Returns False after closing the form when
        ' the export or the registration fails.
        Try
            ' The data source is cleared before being set again, so each pass binds the table as
            ' it is now.
            rchTextEmailFormat.Options.MailMerge.DataSource = Nothing
            rchTextEmailFormat.Options.MailMerge.DataSource = dtblEmailFinaldata
            rchTextEmailFormat.Options.MailMerge.ViewMergedData = True
            rchtxtEmailBody.Options.MailMerge.DataSource = dtblEmailFinaldata
            rchtxtEmailBody.Options.MailMerge.ViewMergedData = True
            ' Placeholder replacement must run before cls_attachfiletoemailformat, because the
            ' export reads the control that this step reloads.
            cls_replaceimagesinformat()
            If dtblEmailFinaldata.Rows.Count = 0 Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMFormConstants.msg_nodatafound, Me.Text)
                gblnclosestatus = True
                MyBase.Close()
            Else
                ' Export and merge come before registration, because cls_createtextimage reads the
                ' final file from disk.
                If Not cls_attachfiletoemailformat() Then
                    gblnclosestatus = True
                    MyBase.Close()
                    Return False
                Else
                    If Not cls_createtextimage() Then
                        gblnclosestatus = True
                        MyBase.Close()
                        Return False
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            ProjectException(ex, Me)
            Timer1.Stop()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds an eight-character string from the characters constant, each picked with four bytes
    ''' from a cryptographic random generator. The string is returned as an Object and converted
    ''' with CStr where the link is built.
    ''' </summary>
    Private Function GetRandomString() As Object
        Dim chars As String = CCMFormConstants.randomcharacters
        Dim stringChars(7) As Char
        Dim random As New System.Security.Cryptography.RNGCryptoServiceProvider()
        Dim randomBytes(3) As Byte
        Dim finalString As String
        For i As Integer = 0 To stringChars.Length - 1
            random.GetBytes(randomBytes)
            ' The four bytes are read as an unsigned 32-bit value and reduced modulo the number of
            ' characters. Example: with 36 characters, a value of 100 gives index 28.
            stringChars(i) = chars(CInt(BitConverter.ToUInt32(randomBytes, 0) Mod CUInt(chars.Length)))
        Next
        finalString = New String(stringChars)
        Return finalString
    End Function
End Class
