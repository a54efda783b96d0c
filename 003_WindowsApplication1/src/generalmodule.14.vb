' Holds shared helpers for the rest of the program. Some build SQL text: per-user filters that are
' appended to an existing WHERE clause, and Oracle masking expressions. Others answer client
' status checks, mask values in memory, copy PDF pages with iTextSharp, read a URL's Last-Modified
' header, or mail an HTML confirmation whose link values come from a database encryption call. The
' filter and masking helpers read module globals such as gcUserId, gcusertype, gCompanyinfo,
' gbbranchloginasho and gbmaskeddata, so those must be set before any call. Option Compare Text
' makes plain =, Select Case and InStr string tests in this module case-insensitive.
Option Compare Text
Option Explicit On
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Math
Imports System.Net.Mail
Imports DevExpress.XtraSpreadsheet.Commands
Imports System.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity
Imports System.Net
'Specify the namespace with an Imports statement
Imports System.Security.Cryptography
Imports System.Web.Mail
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Imports DevExpress.XtraScheduler.Native
Imports System.Reflection
Imports itextsharp.text.pdf
Imports itextsharp.text
Imports System.Net.Mime
Imports System.Security.Permissions
Imports System.Net.WebRequestMethods
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Partial Module generalmodule


    ''' <summary>
    ''' Returns a fragment that begins with "and" and is meant to follow an existing WHERE
    ''' condition, or "" when no restriction applies. Under CCOMMONBRANCHCODE, the introducer, team
    ''' leader, dealer, family, sub-family and RM user types ignore lcbranchfield. They always
    ''' filter tblclmast.ncommonclientnumber, so the caller's query must include tblclmast. An
    ''' lcbranchtype that matches no Case also yields "".
    ''' </summary>
    Function Branchfilter(ByVal lcbranchfield As Object, ByVal lcbranchtype As Object) As String
        Dim lcstr As String
        ' The filter is skipped entirely when company setting 16 equals "0033" or the
        ' branch-login-as-head-office flag is set.
        If gCompanyinfo(16) = "0033" Or gbbranchloginasho = True Then Return ""
        lcstr = String.Empty
        ' Because of Option Compare Text, the type is matched case-insensitively, so
        ' "ldbranchcode" selects the same branch as "LDBRANCHCODE".
        Select Case lcbranchtype
            Case "CCOMMONBRANCHCODE"
                If gcusertype = "INTRODUCER" Then
                    ' The user's own codes come from tblccmieother rows where login is allowed and
                    ' clogintype matches the user type. A client qualifies when its introducer
                    ' code is among them, and nvl maps a null code to '*'.
                    lcstr = " and tblclmast.ncommonclientnumber in (select ncommonclientnumber from tblldcldetails where   nvl(trim(tblldcldetails.cintroducercode),'*') in (select trim(tblccmieother.cowncode) "
                    lcstr += "       from tblccmieother"
                    ' The user id is trimmed and its single quotes are doubled so it stays one SQL
                    ' string literal.
                    lcstr += "  where upper(trim(tblccmieother.coperator)) = '" & gcUserId.Trim().Replace("'", "''") & "'"
                    lcstr += "   and callowlogin = 'Y' and clogintype='INTRODUCER') )"
                ElseIf gcusertype = "TEAMLEADER" Then
                    lcstr = " and tblclmast.ncommonclientnumber in (select ncommonclientnumber from tblldcldetails where   nvl(trim(tblldcldetails.cteamleadercode),'*') in (select trim(tblccmieother.cowncode) "
                    lcstr += "       from tblccmieother"
                    lcstr += "  where upper(trim(tblccmieother.coperator)) = '" & gcUserId.Trim().Replace("'", "''") & "'"
                    lcstr += "   and callowlogin = 'Y' and clogintype='TEAMLEADER') )"
                ElseIf gcusertype = "DEALER" Then
                    lcstr = " and tblclmast.ncommonclientnumber in (select ncommonclientnumber from tblldcldetails where   nvl(trim(tblldcldetails.cdealercode),'*') in (select trim(tblccmieother.cowncode) "
                    lcstr += "       from tblccmieother"
                    lcstr += "  where upper(trim(tblccmieother.coperator)) = '" & gcUserId.Trim().Replace("'", "''") & "'"
                    lcstr += "   and callowlogin = 'Y' and clogintype='DEALER')) "
                ElseIf gcusertype = "FAMILY" Then
                    ' FAMILY is the only user type whose code is looked up in tblldcldpbank
                    ' (cfamilycode) rather than tblldcldetails.
                    lcstr = " and tblclmast.ncommonclientnumber in (select ncommonclientnumber from tblldcldpbank where   nvl(trim(tblldcldpbank.cfamilycode),'*') in (select trim(tblccmieother.cowncode) "
                    lcstr += "       from tblccmieother"
                    lcstr += "  where upper(trim(tblccmieother.coperator)) = '" & gcUserId.Trim().Replace("'", "''") & "'"
                    lcstr += "   and callowlogin = 'Y' and clogintype='FAMILY')) "
                ElseIf gcusertype = "SUB-FAMILY" Then
                    lcstr = " and tblclmast.ncommonclientnumber in (select ncommonclientnumber from tblldcldetails where   nvl(trim(tblldcldetails.csubcode),'*') in (select trim(tblccmieother.cowncode) "
                    lcstr += "       from tblccmieother"
                    lcstr += "  where upper(trim(tblccmieother.coperator)) = '" & gcUserId.Trim().Replace("'", "''") & "'"
                    lcstr += "   and callowlogin = 'Y' and clogintype='SUB-FAMILY')) "
                ElseIf gcusertype = "RM" Then
                    lcstr = " and tblclmast.ncommonclientnumber in (select ncommonclientnumber from tblldcldetails where   nvl(trim(tblldcldetails.crelationshipcode),'*') in (select trim(tblccmieother.cowncode) "
                    lcstr += "       from tblccmieother"
                    lcstr += "  where upper(trim(tblccmieother.coperator)) = '" & gcUserId.Trim().Replace("'", "''") & "'"
                    lcstr += "   and callowlogin = 'Y' and clogintype='RM')) "
                Else
                    ' Any other user type falls back to restricting the caller's column to the
                    ' branch codes assigned in tblccmiesubbranch with callowdplogin = 'Y'.
                    lcstr = " And " & lcbranchfield & " in (select tblccmiesubbranch.cbranchcode"
                    lcstr += "       from tblccmiesubbranch"
                    lcstr += "  where upper(trim(tblccmiesubbranch.coperator)) = '" & gcUserId.Trim().Replace("'", "''") & "'"
                    lcstr += "   and callowdplogin = 'Y') "
                End If
            Case "LDBRANCHCODE"
                ' The LD, CDSL and NSDL cases translate the user's common branch codes through
                ' tblcommonbrmast into the matching depository or LD branch code column.
                lcstr = " And " & lcbranchfield & " in (select tblcommonbrmast.cldbranchcode"
                lcstr += "       from tblcommonbrmast,tblccmiesubbranch"
                lcstr += "  where upper(trim(tblccmiesubbranch.coperator)) = '" & gcUserId.Trim().Replace("'", "''") & "'"
                lcstr += "  and upper(trim(tblcommonbrmast.ccommonbranchcode)) = upper(trim(tblccmiesubbranch.cbranchcode))  "
                lcstr += "   and tblccmiesubbranch.callowdplogin = 'Y') "
            Case "CDSLBRANCHCODE"
                lcstr = " And " & lcbranchfield & " in (select tblcommonbrmast.ccdslbranchcode"
                lcstr += "       from tblcommonbrmast,tblccmiesubbranch"
                lcstr += "  where upper(trim(tblccmiesubbranch.coperator)) = '" & gcUserId.Trim().Replace("'", "''") & "'"
                lcstr += "  and upper(trim(tblcommonbrmast.ccommonbranchcode)) = upper(trim(tblccmiesubbranch.cbranchcode))  "
                lcstr += "   and tblccmiesubbranch.callowdplogin = 'Y') "
            Case "NSDLBRANCHCODE"
                lcstr = " And " & lcbranchfield & " in (select tblcommonbrmast.cnsdlbranchcode"
                lcstr += "       from tblcommonbrmast,tblccmiesubbranch"
                lcstr += "  where upper(trim(tblccmiesubbranch.coperator)) = '" & gcUserId.Trim().Replace("'", "''") & "'"
                lcstr += "  and upper(trim(tblcommonbrmast.ccommonbranchcode)) = upper(trim(tblccmiesubbranch.cbranchcode))  "
                lcstr += "   and tblccmiesubbranch.callowdplogin = 'Y') "
        End Select
        Return lcstr
    End Function
    ''' <summary>
    ''' Restricts the caller's broker column to the broker codes mapped to the current user in
    ''' tblccmieuserbrok for one broker string and firm. It returns "" under the same company and
    ''' head-office conditions as Branchfilter.
    ''' </summary>
    Function Brokfilter(ByVal lcbrokfield As Object, ByVal lcbroktype As Object, ByVal lcfirmnumber As Object) As String
        Dim lcstr As String
        If gCompanyinfo(16) = "0033" Or gbbranchloginasho = True Then Return ""
        lcstr = String.Empty
        lcstr = " And " & lcbrokfield & " in (select tblccmieuserbrok.cbrokcode"
        lcstr += "       from tblccmieuserbrok"
        lcstr += "  where upper(trim(tblccmieuserbrok.coperator)) = '" & gcUserId.Trim().Replace("'", "''") & "'"
        ' lcbroktype is an Object, so .trim is late-bound and the value must be a string at run
        ' time. It is uppercased to compare with upper(trim(cbrokstring)).
        lcstr &= "  and upper(trim(tblccmieuserbrok.cbrokstring)) = '" & UCase(lcbroktype.trim) & "'"
        ' A firm argument containing "('" is treated as a ready-made SQL list and inserted as is.
        ' For example, "('01','02')" gives "in ('01','02')", while "01" gives "= '01'".
        If InStr(lcfirmnumber, "('") > 0 Then
            lcstr &= "  and upper(trim(tblccmieuserbrok.cfirmnumber)) in " & lcfirmnumber.Trim & ""
        Else
            lcstr &= "  and upper(trim(tblccmieuserbrok.cfirmnumber)) = '" & lcfirmnumber.Trim & "'"
        End If
        lcstr += "   and callowbrok = 'Y') "
        Return lcstr
    End Function
    ''' <summary>
    ''' Treats the client as active unless tblcdslcldetails reports status "C". Any other value
    ''' returned by GetRecord leaves the result True, and with Option Compare Text a lowercase "c"
    ''' also counts.
    ''' </summary>
    Function IsCDSLActive(mncomclno As Int32) As Boolean
        Dim lccstatus As String = ""
        Dim lcsql As String
        Dim lobjval As New clsValidate
        IsCDSLActive = True
        lcsql = "Select ccdslstatus from tblcdslcldetails where ncommonclientnumber=" & mncomclno
        lccstatus = lobjval.GetRecord(lcsql)
        If lccstatus = "C" Then
            IsCDSLActive = False
        End If
        Return IsCDSLActive
    End Function
    ''' <summary>
    ''' Joins cost info and contact info by client number and inspects only the first row. A status
    ''' of CLOSED or SUSPENDED, or cactiveclient "N", makes the result False. No table or no rows
    ''' leaves it True.
    ''' </summary>
    Function IsLDActive(mncomclno As Int32) As Boolean
        Dim lccstatus As String = ""
        Dim lcsql As String
        Dim lotab As New DataTable
        IsLDActive = True
        lcsql = "Select tblldclcostinfo.cstatus,tblldclcontactinfo.cactiveclient from tblldclcostinfo,tblldclcontactinfo "
        lcsql = lcsql + " where tblldclcostinfo.ncommonclientnumber=tblldclcontactinfo.ncommonclientnumber"
        lcsql = lcsql + " and tblldclcostinfo.ncommonclientnumber = " & mncomclno
        lotab = GetDataTable(lcsql)
        If lotab Is Nothing = False Then
            If lotab.Rows.Count > 0 Then
                If UCase(lotab.Rows(0)("CSTATUS").ToString.Trim) = "CLOSED" Or UCase(lotab.Rows(0)("CSTATUS").ToString.Trim) = "SUSPENDED" Or UCase(lotab.Rows(0)("CACTIVECLIENT").ToString.Trim) = "N" Then
                    IsLDActive = False
                End If
            End If
        End If
        Return IsLDActive
    End Function
    ''' <summary>
    ''' Appends pages of the PDF at sInFilePath to a document and writer that the caller has already
    ''' opened and still owns. Only the reader is created and closed here. ipagelist is a
    ''' comma-separated list of 1-based page numbers, and an empty list copies every page.
    ''' </summary>
    Sub AddPdf(ByVal sInFilePath As String, ByRef oPdfDoc As iTextSharp.text.Document, ByRef oPdfWriter As iTextSharp.text.pdf.PdfWriter, Optional ByRef ipagelist As String = "")
        'Import Each Page Of the Pdf into the New One
        Dim curPDFPageText As String
        Dim myStringArr() As String
        Dim oPdfReader As PdfReader = Nothing
        Try
            Dim cb As PdfContentByte = oPdfWriter.DirectContent 'Holds the PDF data
            oPdfReader = New PdfReader(sInFilePath) 'Reads in Source Pdf File

            ' max is one less than the page count and cnt is incremented before use, so pages run
            ' 1..N. For 3 pages, max = 2 and cnt takes 1, 2, 3.
            Dim max As Integer = oPdfReader.NumberOfPages - 1
            Dim cnt As Integer = 0
            If ipagelist <> "" Then
                curPDFPageText = ipagelist.ToString()
                myStringArr = curPDFPageText.Split(",")
            End If
            Do While cnt <= max
                cnt = cnt + 1
                If ipagelist <> "" Then
                    If myStringArr.Count > 0 Then
                        ' cnt is compared as text against the split entries, so "1,3" copies pages
                        ' 1 and 3. An entry such as " 3" (with a space) does not equal "3" and
                        ' that page is skipped.
                        If Not myStringArr.Contains(cnt) Then
                            Continue Do
                        End If
                    End If
                End If
                Dim RotateAngle = oPdfReader.GetPageRotation(cnt)
                Dim oPdfPage As PdfImportedPage = oPdfWriter.GetImportedPage(oPdfReader, cnt)
                ' The page size is set before NewPage so the new page takes the source page's
                ' rotated dimensions.
                oPdfDoc.SetPageSize(oPdfReader.GetPageSizeWithRotation((cnt))) 'Define the Page Size from Source Pdf
                oPdfDoc.NewPage()
                ' Pages rotated 90 degrees are placed with the matrix (0,-1,1,0) and
                ' shifted up by the rotated page height so they land inside the new page. For
                ' example, a 595x842 page with rotation 90 has a rotated size of 842x595, so the
                ' offset is 595. Pages rotated 270 degrees use (0,1,-1,0) shifted right by the
                ' rotated page width.
                If RotateAngle = 90 Then
                    cb.AddTemplate(oPdfPage, 0, -1, 1, 0, 0, oPdfReader.GetPageSizeWithRotation((cnt)).Height)
                ElseIf RotateAngle = 270 Then
                    cb.AddTemplate(oPdfPage, 0, 1, -1, 0, oPdfReader.GetPageSizeWithRotation((cnt)).Width, 0)
                Else
                    ' Unrotated pages, and any rotation other than 90 or 270, are placed with the
                    ' identity matrix at the origin.
                    cb.AddTemplate(oPdfPage, 1, 0, 0, 1, 0, 0) 'import the page from source pdf
                End If
            Loop
        Catch ex As Exception
            ' Errors are reported through CatchOperations and not rethrown, so pages already added
            ' stay in the caller's document.
            CatchOperations(ex, Nothing)
        Finally
            If oPdfReader IsNot Nothing Then oPdfReader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sends a HEAD request with the current user's default credentials and returns the parsed
    ''' Last-Modified header. If the header is missing or unparsable, the result is Date.MinValue.
    ''' After an exception the function ends without a Return, which also yields Date's default
    ''' value, Date.MinValue.
    ''' </summary>
    Public Function getURIdatetime(url As String) As DateTime
        Try
            Dim Request As WebRequest = WebRequest.Create(url) 'Throws on invalid format

            Request.Credentials = CredentialCache.DefaultNetworkCredentials
            Request.Method = "HEAD" '"GET" Or "HEAD"

            Dim Response As WebResponse = Request.GetResponse()

            ' Headers.Get returns Nothing when the header is absent, and Date.TryParse then
            ' returns False.
            Dim lastModString As String = Response.Headers.[Get]("Last-Modified")
            Response.Close()

            Dim lastModified As Date

            If Date.TryParse(lastModString, lastModified) Then
                Return lastModified
            End If

            Return Date.MinValue

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Masks a value for display when gbmaskeddata is on and returns it unchanged when off. A blank
    ''' or "0" value becomes "" before any option is examined.
    ''' </summary>
    Public Function getmaskeddata(lcoption As String, lcdata As String) As String
        'condition added to base substr 
        If Not gbmaskeddata Then
            getmaskeddata = lcdata
            Exit Function
        End If
        If lcdata.Trim.Length = 0 Or lcdata.Trim = "0" Then
            getmaskeddata = ""
        Else
            Select Case lcoption
                Case "PAN", "MOBILE"
                    If lcdata.Trim.Length - 2 < 0 Then
                        getmaskeddata = lcdata
                    Else
                        ' Keeps the first and last characters and fills the middle with stars:
                        ' "ABCDE1234F" (10 characters) gives "A" + 8 stars + "F". PadRight never
                        ' shortens, so a 2-character value still gets one star ("AB" gives "A*B").
                        ' A 1-character value is returned unchanged.
                        getmaskeddata = lcdata.First() + "*".PadRight(lcdata.Trim.Length - 2, "*") + lcdata.Last()
                    End If
                Case "EMAIL"
                    If lcdata.IndexOf("@") > 0 Then
                        getmaskeddata = lcdata.First() + "*".PadRight(lcdata.IndexOf("@") - 1, "*") + lcdata.Substring(lcdata.IndexOf("@"))
                    Else
                        getmaskeddata = lcdata.First() + "*".PadRight(lcdata.Trim.Length - 1, "*")
                    End If
                Case "AADHAR"
                    If lcdata.Trim.Length < 12 Then
                        getmaskeddata = lcdata
                    Else
                        ' Keeps characters 1–2 and 9–12 and puts six stars between them:
                        ' "123456789012" gives "12******9012". Characters after the twelfth are
                        ' dropped, and values shorter than 12 are returned as is.
                        getmaskeddata = lcdata.Substring(0, 2) + "******" + lcdata.Substring(8, 4)
                    End If
                Case Else
                    getmaskeddata = lcdata
            End Select
            getmaskeddata = getmaskeddata
        End If
    End Function
    ''' <summary>
    ''' Builds an Oracle expression that masks a column inside the query, following the option rules
    ''' of getmaskeddata. It returns the field text unchanged when masking is off or the option is
    ''' unknown.
    ''' </summary>
    Public Function getmaskstr(lcoption As String, lcfield As String) As String
        If Not gbmaskeddata Then
            getmaskstr = lcfield
            getmaskstr = getmaskstr
            Exit Function
        End If
        ' The field is wrapped in trim(...) unless its text already contains TRIM in any case. For
        ' example, cpan becomes trim(cpan) throughout the generated expression.
        If lcfield.ToUpper.IndexOf("TRIM") < 0 Then
            lcfield = "trim(" & lcfield & ")"
        End If
        Select Case lcoption
            Case "PAN", "MOBILE"
                getmaskstr = "substr(" & lcfield & ",1,1)||rpad('*',length(" & lcfield & ")-2,'*')||substr(" & lcfield & ",-1,1)"
            Case "EMAIL"
                ' instr locates the first @ and rpad fills stars up to just before it, after which
                ' everything from the @ onward is appended.
                getmaskstr = "substr( " & lcfield & ",1,1)||rpad('*',instr( " & lcfield & ",'@',1,1)-1,'*')||substr( " & lcfield & ",instr( " & lcfield & ",'@',1,1)) "
            Case "AADHAR"
                ' decode returns a single space for '0' or for an empty value, which Oracle treats
                ' as null. Otherwise it returns the first two characters, six stars and characters
                ' 9 to 12.
                getmaskstr = "decode(" & lcfield & ",'0',' ','',' ',substr(to_char(trim(" & lcfield & ")),1,2) || '******' || substr(to_char(trim(" & lcfield & ")),9,4))"
            Case Else
                getmaskstr = lcfield
        End Select
        getmaskstr = getmaskstr
    End Function

    ''' <summary>
    ''' Mails confirmation links that carry the client number and the send time, both encrypted by
    ''' zensatro.fn_encrypt with _Ps. The same encrypted values are then logged with status 'N'.
    ''' </summary>
    Sub SendMailForConf(ByVal p_nCommonClientNumber As Integer, ByVal p_MailTo As String, ByVal p_Subject As String)
        Dim lcstring As String
        Dim lctoken As String
        Dim lcremark As String
        Dim lcsql As String
        Dim lcdate As String
        Dim lnresult As Integer
        Dim myMail As System.Net.Mail.MailMessage = New System.Net.Mail.MailMessage()
        myMail.From = New System.Net.Mail.MailAddress(gcEmailfrom)
        myMail.To.Add(p_MailTo)
        myMail.IsBodyHtml = True
        myMail.Subject = p_Subject
        ' The 14-digit day-month-year-hour-minute-second stamp is what gets encrypted into the
        ' token.
        lcdate = Now.ToString("ddMMyyyyHHmmss")
        lcremark = String.Empty
        Dim LoTab As New DataTable
        lcsql = ""
        lcsql = lcsql & "Select zensatro.fn_encrypt('" & _Ps & "','" & p_nCommonClientNumber & "') as nCommonClientNumber, " &
            "zensatro.fn_encrypt('" & _Ps & "','" & lcdate & "') as cToken  from dual "
        ' Only row 0 of this single-row select from dual is used. The returned encrypted strings
        ' are placed directly into the query strings of both links.
        LoTab = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcremark)

        lcstring = " This is a email confimation Message.Pleas Click he Below link for Confirmation."
        lcstring += "<br>"
        ' The link base is the service URL with "DataService.svc" removed, so a service at a
        ' folder's DataService.svc points to EmailUpdate.aspx in that same folder.
        lcstring &= "For Confirmation <a href=""" & gcserviceurl.Replace("DataService.svc", "") & "EmailUpdate.aspx?key1=" & LoTab.Rows(0)("nCommonClientNumber") & "&key2=" & LoTab.Rows(0)("cToken") & """>Click Here</a>"
        lcstring += "<br>"
        lcstring &= "For Rejection <a href=""" & gcserviceurl.Replace("DataService.svc", "") & "EmailUpdate.aspx?key1=" & LoTab.Rows(0)("nCommonClientNumber") & "&key2=" & LoTab.Rows(0)("cToken") & """>Click Here</a>"
        myMail.Body = lcstring
        Dim SmtpMail As New SmtpClient()
        SmtpMail.Credentials = New System.Net.NetworkCredential(gcemailuserid, gcemailpass)
        SmtpMail.Host = gcEmailHost
        SmtpMail.Port = gnEmailPort
        SmtpMail.EnableSsl = True
        Dim userState As String = String.Empty
        ' SendAsync queues the message and returns at once, so the log insert below runs without
        ' waiting for delivery.
        SmtpMail.SendAsync(myMail, userState)

        lcsql = String.Empty
        lcsql = " Insert into tblemailverifydet (Ncommonclientnumber,Dsenddate,Cremark,Cstatus,Cuser,Ctokenno) Values ('" & LoTab.Rows(0)("nCommonClientNumber") & "',Sysdate,' ','N','" & gcUserId.Replace("'", "''") & "','" & LoTab.Rows(0)("cToken") & "')"
        Try
            ' Only the insert is inside Try. Failures in the encryption query, link building or
            ' mail setup propagate to the caller.
            lnresult = LD_Execute(lcsql)
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
End Module
