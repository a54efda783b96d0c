' Loads one client's change request into the form and sets its checkboxes, tab pages and document
' folder to match. A branch login with mCucat "I" finds the client by common client number, serial
' number and firm number. It fills the header boxes and Current* fields from the first row, ticks
' the checkboxes for the numbers in lcdoctype and prepares an empty dated upload folder. Any other
' caller loads the transaction lntrannumber, maps its status to the option box and opens one tab
' per request row, then prepares the upload folder or loads stored images. Option Compare Text
' makes string = and InStr case-insensitive.
Option Compare Text
Imports System.IO
Imports CCMUpdate
Imports CCMUpdate.ClmastDetail
Imports CCMService.Common
Imports CCMService.Common.CommonFunctions
Imports DevExpress.XtraBars
Imports System.Drawing.Imaging
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each optional argument feeds only one path. lncommonclientnumber, lnserialno, lcfirmnumber
    ''' and lcdoctype are used by the branch "I" lookup, and lntrannumber by the transaction lookup,
    ''' so a caller passes the set that matches gLoginType and mCucat. Nothing is returned; the
    ''' results are the form controls and the non-local Current*, uploadfilename and str variables
    ''' it assigns.
    ''' </summary>
    Private Sub showClientDetails(Optional ByVal lntrannumber As String = Nothing, Optional ByVal lncommonclientnumber As String = Nothing, Optional lcfirmnumber As String = Nothing, Optional ByVal lcdoctype As String = Nothing, Optional lnserialno As String = Nothing)

        Dim lcSqlString As String = ""
        Dim lcErrormsg As String = ""
        ' loDatatable is replaced by each query, so on the first path it no longer holds the
        ' client row once the request-number query has run.
        Dim loDatatable As New DataTable()
        Dim loDirectoryinfo As DirectoryInfo
        Dim lcTempDocType As String
        ' i walks the request-number list on the first path and k walks the transaction's request
        ' rows on the second.
        Dim i As Integer, k As Integer

        Try
            lcSqlString = ""

            ' This unfiltered query runs before the login check, so mccassigneddummyrecord is
            ' refreshed whichever path follows.
            lcSqlString = "Select trim(CDEFAULTDUMMY) as CDEFAULTDUMMY  from TBLPARAMETER "
            mccassigneddummyrecord = movalidate.GetRecord(lcSqlString)

            ' VB's And evaluates both sides, and with Option Compare Text a login type of "branch"
            ' or an mCucat of "i" also takes this path.
            If gLoginType.ToString().Trim() = "Branch" And mCucat = "I" Then
                ' This path reads no PCR request number, so its label and box are hidden.
                LabelControl1.Visible = False
                ctxtPcrNumber.Visible = False
                lcSqlString = ""
                ' The (+) marks make tblldcldetails, tblldcldpbank, tblcdslcldetails and
                ' tblnsdlcldetails optional, so a client missing from them still returns a row
                ' with nulls there, while tblclientinward and tblaccounttype must match.
                ' BRANCHCODE comes from a different table by account type: 1, 3 or 5 from
                ' tblldcldpbank, 4 from tblnsdlcldetails, 2 from tblcdslcldetails, and null for
                ' any other. Each argument has its single quotes doubled before it is spliced in,
                ' so a value such as O'Neil stays inside its literal.
                lcSqlString = "   select distinct TBLCLMAST.CASSIGNEDDUMMYRECORD , tblclmast.ncommonclientnumber as CommonClientNumber , tblclmast.cclientcode  as ClientCode , tblclmast.cclientname as ClientName , tblldcldetails.cowncode ,     tblldcldetails.cterminalid as UCCCODE , tblclmast.naccounttype , CASE WHEN tblclmast.naccounttype IN (1, 3, 5) THEN TBLLDCLDPBANK.CBRANCHCODE WHEN TBLCLMAST.Naccounttype in (4) then tblnsdlcldetails.cbranchcode when tblclmast.naccounttype in (2) then tblcdslcldetails.cbranchcode end as branchcode , tblldcldetails.cfirmnumber  as FirmNumber, tblaccounttype.caccountdesc , tblclientinward.nserialno      " & _
                                                            "from tblclmast, tblclientinward , tblldcldetails, tblaccounttype ,tblcdslcldetails , tblnsdlcldetails , tblldcldpbank    " & _
                                                            "where tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)    " & _
                                                            "and tblclmast.cclientcode = tblclientinward.cclientcode     " & _
                                                            "and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber(+)     " & _
                                                            "and tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+)    " & _
                                                            "and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)    " & _
                                                            "and tblclmast.naccounttype = tblaccounttype.naccounttype    " & _
                                                            "and tblclmast.ncommonclientnumber =  '" & Replace(lncommonclientnumber, "'", "''") & "'   " & _
                                                            "and tblclientinward.nserialno = '" & Replace(lnserialno, "'", "''") & "'   " & _
                                                            "and  coalesce(tblldcldetails.cfirmnumber,  '" & Replace(lcfirmnumber, "'", "''") & "') =   '" & Replace(lcfirmnumber, "'", "''") & "'"

                ' The query's last condition, coalesce(firm, arg) = arg, keeps rows whose firm
                ' number equals lcfirmnumber and also rows with no tblldcldetails match. With
                ' "ABC", a row for "ABC" passes, a null becomes "ABC" and passes, and "XYZ" is
                ' dropped. LD_DataTable runs the query with the session credentials and the first
                ' entry of gcDataString.
                loDatatable = LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), lcErrormsg)
                ' Only row 0 is read, so if the outer joins yield several rows the rest are
                ' ignored. With no rows the Current* fields keep their earlier values and the code
                ' below still runs, so the Substring at the folder step can throw on a firm number
                ' shorter than three characters.
                If loDatatable.Rows.Count > 0 Then
                    ' DataRow lookups by column name fall back to a case-insensitive match, so
                    ' keys such as "commonclientnumber" find the aliases the database returns in
                    ' another case.
                    CurrentFirmNumber = loDatatable.Rows(0).Item("FIRMNUMBER").ToString()
                    CurrentCommonClientNumber = loDatatable.Rows(0).Item("commonclientnumber").ToString()
                    CurrentClientCode = loDatatable.Rows(0).Item("CLIENTCODE").ToString().Trim()
                    CurrentLdCodeNo = loDatatable.Rows(0).Item("UCCCODE").ToString().Trim()
                    CurrentLdbackofficeNo = loDatatable.Rows(0).Item("COWNCODE").ToString().Trim
                    CurrentAccountType = loDatatable.Rows(0).Item("NACCOUNTTYPE")
                    CurrentBranchCode = loDatatable.Rows(0).Item("BRANCHCODE").ToString().Trim
                    ctxtClientName.Text = loDatatable.Rows(0).Item("CLIENTNAME").ToString().Trim
                    ' CInt would throw on a null, but the WHERE clause already requires NSERIALNO
                    ' to equal lnserialno.
                    CurrentSerialNumber = CInt(loDatatable.Rows(0).Item("NSERIALNO"))
                    ' ctxtFormNumber shows the client code, not a separate form number.
                    ctxtFormNumber.Text = CurrentClientCode
                    ctxtLdBackoffCode.Text = CurrentLdCodeNo
                    ' CurrentPCRRequestNo is not assigned on this path, so the hidden box receives
                    ' whatever value that variable already holds.
                    ctxtPcrNumber.Text = CurrentPCRRequestNo
                    ' EditValue selects the account type code, and Text shows the description read
                    ' from CACCOUNTDESC.
                    leactype.EditValue = CurrentAccountType
                    leactype.Text = loDatatable.Rows(0).Item("CACCOUNTDESC")
                End If
                ' str wraps lcdoctype as " list," so each number can be matched with a leading
                ' space and a trailing comma. With lcdoctype "1, 3, 12", str is " 1, 3, 12,",
                ' which contains " 1,", " 3," and " 12," but not " 2,", so request 2 is not
                ' confused with 12. Numbers must be separated by a comma and a space: "1,3" gives
                ' " 1,3,", in which " 3," is not found.
                str = ""
                lcTempDocType = ""
                str = " " & lcdoctype & ","

                lcSqlString = ""
                ' Only request numbers whose CSTOCKFIELDS is "Y" are tested. A number in lcdoctype
                ' outside this set ticks nothing, and a listed number without a matching If below
                ' also does nothing.
                lcSqlString = " select NREQUESTNO from tblclrequestdesc where CSTOCKFIELDS = 'Y' order by 1 "
                loDatatable = LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), lcErrormsg)

                ' With zero rows the loop is skipped and every checkbox stays as it was.
                For i = 0 To loDatatable.Rows.Count - 1
                    If InStr(str, " " & loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim & ",") > 0 Then
                        ' Each If tests a different number, so per row at most one checkbox is
                        ' enabled and ticked. Boxes whose numbers are not found in str are left
                        ' untouched, not unticked.
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "1" Then
                            chkbankdetails.Enabled = True
                            chkbankdetails.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "2" Then
                            chkDpDetails.Enabled = True
                            chkDpDetails.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "3" Then
                            chkAddressDetails.Enabled = True
                            chkAddressDetails.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "4" Then
                            chkContactDetails.Enabled = True
                            chkContactDetails.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "7" Then
                            chkclstatus.Enabled = True
                            chkclstatus.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "8" Then
                            chkSegmentdetails.Enabled = True
                            chkSegmentdetails.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "12" Then
                            chkNomineeDetails.Enabled = True
                            chkNomineeDetails.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "16" Then
                            chkOnlineDiet.Enabled = True
                            chkOnlineDiet.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "21" Then
                            chkauthorequest.Enabled = True
                            chkauthorequest.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "22" Then
                            chkAnnualIncome.Enabled = True
                            chkAnnualIncome.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "25" Then
                            chkProxyDetails.Enabled = True
                            chkProxyDetails.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "26" Then
                            chkClientDetails.Enabled = True
                            chkClientDetails.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "27" Then
                            chkMarginTrading.Enabled = True
                            chkMarginTrading.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "28" Then
                            chkSebiretain.Enabled = True
                            chkSebiretain.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "29" Then
                            chkpromotional.Enabled = True
                            chkpromotional.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "30" Then
                            chkMobileTrading.Enabled = True
                            chkMobileTrading.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "32" Then
                            chkSchemecode.Enabled = True
                            chkSchemecode.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "33" Then
                            chkCheckEntry.Enabled = True
                            chkCheckEntry.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "34" Then
                            chkUserDefined.Enabled = True
                            chkUserDefined.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "35" Then
                            chkAdharUpdate.Enabled = True
                            chkAdharUpdate.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "36" Then
                            chkCategoryChange.Enabled = True
                            chkCategoryChange.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "37" Then
                            chkkraCoparcener.Enabled = True
                            chkkraCoparcener.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "38" Then
                            chkInternetTrading.Enabled = True
                            chkInternetTrading.Checked = True
                        End If
                        If loDatatable.Rows(i).Item("NREQUESTNO").ToString().Trim = "39" Then
                            chkLocationChange.Enabled = True
                            chkLocationChange.Checked = True
                        End If
                    End If
                Next
                ' pcDocument gets loPcLoadDoc as its popup here and on the branch "U" path; other
                ' callers load stored images instead.
                pcDocument.Properties.PopupControl = loPcLoadDoc
                ' For firm number "ABC01" and client "1045", the name is "ABC_1045_" plus today's
                ' eight ddMMyyyy digits plus "_Form". A firm number shorter than three characters
                ' makes Substring throw ArgumentOutOfRangeException, which reaches the Catch
                ' before any folder is touched.
                uploadfilename = CurrentFirmNumber.Substring(0, 3) & "_" & CurrentCommonClientNumber & "_" & Format(Today, "ddMMyyyy") & "_Form"
                loDirectoryinfo = New DirectoryInfo((gcLocalOutPutFolder & "\DOCUMENT\" & uploadfilename))
                ' Delete(True) removes the folder with everything in it. Files left from an
                ' earlier load of the same client on the same day are therefore cleared, and
                ' Create always yields an empty folder.
                If loDirectoryinfo.Exists Then
                    loDirectoryinfo.Delete(True)
                End If
                loDirectoryinfo.Create()
            Else
                ' Loads an existing transaction; every row returned shares lntrannumber and
                ' carries one request type.
                lcSqlString = ""
                ' One row comes back per tblclupdaterequest row of the transaction, joined to its
                ' tblclupdate header, request description, client master and account type, all of
                ' them required. The branch name is left-joined from a branch table reached
                ' through a database link, and tblldcldetails by client and firm, so missing
                ' entries give nulls. CallStatus is filled only when cconfirm is "Y" (C, F or P
                ' become Call Confirm, Call Reject or Call Pending). It is "NA" when cconfirm is
                ' "N" and null otherwise.
                lcSqlString = " select clmast.CASSIGNEDDUMMYRECORD , clupdate.cformnumber as ""FormNumber"" , cldetail.ntrannumber as ""TransNumber"", clmast.NACCOUNTTYPE ,tblaccounttype.caccountdesc ,        " & _
                                            "cldetail.cfirmnumber as ""FirmNumber"",        " & _
                                            "cldetail.ncommonclientnumber as ""CommonClientNumber"",        " & _
                                            "clupdate.cclientcode as ""ClientCode"",        " & _
                                            "clmast.cclientname as ""ClientName"",        " & _
                                            "ldcldetails.cterminalid as ""LdCodeNo"" ,         " & _
                                            "ldcldetails.COWNCODE as ""COWNCODE"",        " & _
                                            "clupdate.cpcrrequestno as ""PCRRequestNo"", " & _
                                            "cldetail.nreqtype ,        case cldetail.nreqtype          " & _
                                            "when 1 then           'BankRequest'          " & _
                                            "when 2 then           'DpRequest'          " & _
                                            "when 3 then           'AddressRequest'          " & _
                                            "when 4 then           'ContactRequest'          " & _
                                            "when 5 then           'PoaRequest'          " & _
                                            "when 6 then           'ThirdPartyRequest'          " & _
                                            "when 7 then           'TradeAcCloseDtRequest'          " & _
                                            "when 8 then           'SegmentRequest'          " & _
                                            "when 9 then           'ACDormantRequest'          " & _
                                            "when 10 then           'ExposureSchemeRequest'          " & _
                                            "when 11 then           'SMSRequest'          " & _
                                            "when 12 then           'NominationRequest'          " & _
                                            "when 13 then           'SignatureRequest'          " & _
                                            "when 14 then           'EContractRequest'          " & _
                                            "when 15 then           'NameRequest'          " & _
                                            "when 16 then           'OnlineDietRequest'          " & _
                                            "when 17 then           'PANRequest'          " & _
                                            "when 18 then           'DematAcClosureRequest'          " & _
                                            "when 19 then           'IdProofRequest'          " & _
                                            "when 20 then           'DPNominationRequest'           " & _
                                            "when 21 then           'AuthorisationRequest'           " & _
                                            "when 22 then           'AnnualincomeRequest'           " & _
                                            "when 23 then           'DelinkingRequest'           " & _
                                            "when 24 then            'OtherDetailsRequest'           " & _
                                            "when 25 then            'ProxyRequest'           " & _
                                            "when 26 then  'ClientDetailsRequest'           " & _
                                            "when 27 then            'MarginTradingRequest'           " & _
                                            "when 28 then            'SEBIRetainRequest'           " & _
                                            "when 29 then  'PromotionalSMSRequest'           " & _
                                            "when 30 then  'MobileTradingRequest'           " & _
                                            "when 31 then  'ODINDietRequest'           " & _
                                            "when 32 then  'SchemeCodeRequest'           " & _
                                            "when 33 then  'ChequeDetails'           " & _
                                            "when 34 then  'UserDefinedRequest'           " & _
                                            "when 35 then  'AdharUpdateRequest'           " & _
                                            "when 36 then  'CategoryChangeRequest'           " & _
                                            "when 37 then  'Partenet/CoparcenerRequest'           " & _
                                            "when 38 then  'InternetTradingRequest'           " & _
                                            "when 39 then  'LocationChangeRequest'          " & _
                                            "else           'Unknown'        end ""RequestType"",        " & _
                                            "clupdate.dtrandate as ""Trans Date"",        " & _
                                            "cldetail.cusername as ""UserName"",        " & _
                                            "decode(cldetail.CSTATUSFLAG,               " & _
                                            "'A',               " & _
                                            "'Punched',               " & _
                                            "'R',               " & _
                                            "'Rejected',               " & _
                                            "'S',               " & _
                                            "'Scan Verified',               " & _
                                            "'D',               " & _
                                            "'Dispatch',               " & _
                                            "'U',               " & _
                                            "'Received',               " & _
                                            "'V',               " & _
                                            "'Verified',               " & _
                                            "'B',               " & _
                                            "'Verified At Branch',               " & _
                                            "'E',               " & _
                                            "'Physical Doc Rejected',               " & _
                                            "'T',               " & _
                                            "'Updated in LD/DP',               " & _
                                            "'C',               " & _
                                            "'Call Confirm',               " & _
                                            "'F' ,               " & _
                                            "'Call Reject','X','Discard',              'UnKnown') as ""Statusdesc"" , " & _
                                            "cldetail.CSTATUSFLAG as ""Status"",        " & _
                                            "cldetail.cbranchcode as ""BranchCode"",        " & _
                                            "ldbranch.branchname as ""BranchName"" , " & _
                                            "decode(tblclrequestdesc.cconfirm ,'Y', " & _
                                            " decode(clupdate.ccallconfirm,  " & _
                                            "'C',  " & _
                                            "'Call Confirm',  " & _
                                            "'F',  " & _
                                            "'Call Reject', " & _
                                            "'P',  " & _
                                            "'Call Pending'),'N','NA') as ""CallStatus"",        " & _
                                            "cldetail.crejectremark  as ""RejectionRemark"" , " & _
                                            "clupdate.NSERIALNO   " & _
                                            "from tblclupdaterequest cldetail   " & _
                                            "inner join tblclupdate clupdate on cldetail.ntrannumber = clupdate.ntrannumber   " & _
                                            "inner join tblclrequestdesc on cldetail.nreqtype = tblclrequestdesc.nrequestno   " & _
                                            "inner join tblclmast clmast on cldetail.ncommonclientnumber = clmast.ncommonclientnumber   " & _
                                            "inner join tblaccounttype on tblaccounttype.naccounttype =  clmast.naccounttype   " & _
                                            "left outer join LDBO.BRANCHHO@CMLDLINK ldbranch on cldetail.cbranchcode = ldbranch.branchcode  " & _
                                            "                  and cldetail.cfirmnumber = ldbranch.firmnumber " & _
                                            " left outer join tblldcldetails ldcldetails on cldetail.ncommonclientnumber =  ldcldetails.ncommonclientnumber and cldetail.cfirmnumber = ldcldetails.cfirmnumber " & _
                                            " where  clupdate.ntrannumber = '" & Replace(lntrannumber, "'", "''") & "'"
                loDatatable = LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), lcErrormsg)
                ' Header columns are the same on every row, but STATUS, BRANCHCODE, USERNAME and
                ' REJECTIONREMARK come from the detail rows and are taken from row 0 only. With no
                ' rows, nothing is filled and no tabs open, but the folder-or-images step after
                ' this block still runs.
                If loDatatable.Rows.Count > 0 Then
                    CurrentFirmNumber = loDatatable.Rows(0).Item("FIRMNUMBER").ToString()
                    CurrentCommonClientNumber = loDatatable.Rows(0).Item("COMMONCLIENTNUMBER").ToString()
                    ' CInt throws on a null or non-numeric value; the exception goes to the Catch
                    ' and the fields after it are not set.
                    CurrentTransNumber = CInt(loDatatable.Rows(0).Item("TRANSNUMBER"))
                    CurrentClientCode = loDatatable.Rows(0).Item("CLIENTCODE").ToString()
                    CurrentLdCodeNo = loDatatable.Rows(0).Item("LDCODENO").ToString()
                    CurrentLdbackofficeNo = loDatatable.Rows(0).Item("COWNCODE").ToString().Trim
                    CurrentPCRRequestNo = loDatatable.Rows(0).Item("PCRREQUESTNO").ToString()
                    ' CurrentStatus keeps the raw one-letter code, which the chain below maps to
                    ' the option label.
                    CurrentStatus = loDatatable.Rows(0).Item("STATUS").ToString()
                    CurrentBranchCode = loDatatable.Rows(0).Item("BRANCHCODE").ToString()
                    CurrentAccountType = loDatatable.Rows(0).Item("NACCOUNTTYPE")
                    CurrentSerialNumber = CInt(loDatatable.Rows(0).Item("NSERIALNO"))
                    Currentusername = loDatatable.Rows(0).Item("USERNAME").ToString()
                    ctxtClientName.Text = loDatatable.Rows(0).Item("CLIENTNAME").ToString()
                    ctxtFormNumber.Text = CurrentClientCode
                    ctxtLdBackoffCode.Text = CurrentLdCodeNo
                    ctxtPcrNumber.Text = CurrentPCRRequestNo
                    leactype.EditValue = CurrentAccountType
                    leactype.Text = loDatatable.Rows(0).Item("CACCOUNTDESC")
                    ctxtRejectionRemark.Text = loDatatable.Rows(0).Item("REJECTIONREMARK").ToString.Trim
                    ' These labels differ from the query's Statusdesc; for example "V" shows
                    ' "Verified At H.O." rather than "Verified". Codes with no branch here, such
                    ' as "S", "D" or "C", blank leoption.Text but leave its EditValue unchanged.
                    If CurrentStatus = "A" Then
                        leoption.Text = "Punch"
                        leoption.EditValue = "Punch"
                    ElseIf CurrentStatus = "B" Then
                        leoption.Text = "Verified At Branch"
                        leoption.EditValue = "Verified At Branch"
                    ElseIf CurrentStatus = "V" Then
                        leoption.Text = "Verified At H.O."
                        leoption.EditValue = "Verified At H.O."
                    ElseIf CurrentStatus = "T" Then
                        leoption.Text = "Update In LD"
                        leoption.EditValue = "Update In LD"
                    ElseIf CurrentStatus = "R" Then
                        leoption.Text = "Rejection At H.O."
                        leoption.EditValue = "Rejection At H.O."
                        ' The rejection remark is made visible only when a branch login opens a
                        ' rejected transaction.
                        If gLoginType.ToString().Trim() = "Branch" Then
                            lblrejectremark.Visible = True
                            ctxtRejectionRemark.Visible = True
                        End If
                    ElseIf CurrentStatus = "X" Then
                        leoption.Text = "Discard At H.O."
                        leoption.EditValue = "Discard At H.O."
                    Else
                        leoption.Text = ""
                    End If
                    ' For each request row, the matching tab page is made visible, its user
                    ' control is placed on it, and the page's show routine fills it. Request types
                    ' with no branch here, such as 5 or 6, change nothing. NREQTYPE is an Object,
                    ' so it is compared with each integer through late-bound conversion.
                    For k = 0 To loDatatable.Rows.Count - 1
                        If loDatatable.Rows(k).Item("NREQTYPE") = 3 Then
                            chkAddressDetails.Checked = True
                            tabpageAddressdetails.PageVisible = True
                            tabpageAddressdetails.Controls.Add(lousraddressDetails)
                            ShowAddressContactdetails()
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 26 Then
                            chkClientDetails.Checked = True
                            tabpageClientdetails.PageVisible = True
                            tabpageClientdetails.Controls.Add(lousrClientDetails)
                            ShowAddressContactdetails()

                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 4 Then
                            chkContactDetails.Checked = True
                            tbpageContactdetails.PageVisible = True
                            tbpageContactdetails.Controls.Add(loUsrcontactDetails)
                            ShowAddressContactdetails()
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 12 Then
                            chkNomineeDetails.Checked = True
                            tbpageNomineedetails.PageVisible = True
                            tbpageNomineedetails.Controls.Add(lousrNomineeDetails)
                            showNomineedetails()
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 2 Then
                            chkDpDetails.Checked = True
                            tbpageDpdetails.PageVisible = True
                            tbpageDpdetails.Controls.Add(lousrDpDetails)
                            showdpdetails()
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 1 Then
                            chkbankdetails.Checked = True
                            tbpageBankdetails.PageVisible = True
                            tbpageBankdetails.Controls.Add(lousrBankDetails)
                            showbankdetails()
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 25 Then
                            chkProxyDetails.Checked = True
                            tbpageProxydetails.PageVisible = True
                            tbpageProxydetails.Controls.Add(lousrproxyDetails)
                            showproxydetails()
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 24 Then
                            chkOtherDetails.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                            showOtherdetails()

                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 8 Then
                            chkSegmentdetails.Checked = True
                            tbpagesegmentdetails.PageVisible = True
                            tbpagesegmentdetails.Controls.Add(lousrsegmentdetails)
                            showsegmentdetails()

                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 27 Then
                            chkMarginTrading.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                            showOtherdetails()
                            lousrOtherDetails.grpMarginTrading.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 28 Then
                            chkSebiretain.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                            showOtherdetails()
                            lousrOtherDetails.grpsebiretain.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 29 Then
                            chkpromotional.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                            showOtherdetails()
                            lousrOtherDetails.grpPromotionSms.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 30 Then
                            chkMobileTrading.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                            showOtherdetails()
                            lousrOtherDetails.grpMobileTrading.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 31 Then
                            chkODINdiet.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                            showOtherdetails()
                            lousrOtherDetails.grpODITDiet.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 32 Then
                            chkSchemecode.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                            showOtherdetails()
                            lousrOtherDetails.grpPromotionSms.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 21 Then
                            chkauthorequest.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                            showOtherdetails()
                            lousrOtherDetails.grprunningauthodetails.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 7 Then
                            chkclstatus.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                            showOtherdetails()
                            lousrOtherDetails.grpclientstatus.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 22 Then
                            chkAnnualIncome.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                            showOtherdetails()
                            lousrOtherDetails.grpIncomeDetails.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 16 Then
                            chkOnlineDiet.Checked = True
                            tbpageOtherdetails.PageVisible = True
                            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
                            showOtherdetails()
                            lousrOtherDetails.grpOnlineDiet.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 33 Then
                            chkCheckEntry.Checked = True
                            tabpagecheckentry.PageVisible = True
                            tabpagecheckentry.Controls.Add(lousrcheckentry)
                            showcheckentrydetails()
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 34 Then
                            chkUserDefined.Checked = True
                            tabpageUserDefined.PageVisible = True
                            ' ctxtldlabelidentifier28 is disabled before the user-defined control
                            ' is placed on its page.
                            lousruserdefined.ctxtldlabelidentifier28.Enabled = False
                            tabpageUserDefined.Controls.Add(lousruserdefined)
                            showUserDefinedDetails()

                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 35 Then
                            chkAdharUpdate.Checked = True
                            tbpageOtherdetails2.PageVisible = True
                            tbpageOtherdetails2.Controls.Add(lousrOtherDetails2)
                            showOtherdetails()
                            lousrOtherDetails2.layctrlgrpaadhar.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 36 Then
                            chkCategoryChange.Checked = True
                            tbpageOtherdetails2.PageVisible = True
                            tbpageOtherdetails2.Controls.Add(lousrOtherDetails2)
                            showOtherdetails()
                            lousrOtherDetails2.latctrlgrpclientcategory.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 37 Then
                            chkkraCoparcener.Checked = True
                            tbpageOtherdetails2.PageVisible = True
                            tbpageOtherdetails2.Controls.Add(lousrOtherDetails2)
                            showkradirectotdetails()
                            lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 38 Then
                            chkInternetTrading.Checked = True
                            tbpageOtherdetails2.PageVisible = True
                            tbpageOtherdetails2.Controls.Add(lousrOtherDetails2)
                            showOtherdetails()
                            lousrOtherDetails2.latctrlgrpInternettrading.Enabled = True
                        ElseIf loDatatable.Rows(k).Item("NREQTYPE") = 39 Then
                            chkLocationChange.Checked = True
                            tbpageOtherdetails2.PageVisible = True
                            tbpageOtherdetails2.Controls.Add(lousrOtherDetails2)
                            showOtherdetails()
                            lousrOtherDetails2.layctrllocationchange.Enabled = True
                        End If
                    Next
                End If
                ' This runs whether or not the query found rows, so with none the folder name is
                ' built from the Current* values already held. A branch login with mCucat "U" gets
                ' the same empty dated folder as the "I" path; every other caller loads stored
                ' images instead.
                If gLoginType.ToString().Trim() = "Branch" And mCucat = "U" Then
                    pcDocument.Properties.PopupControl = loPcLoadDoc
                    ' The name follows the same pattern as the "I" path: the first three
                    ' characters of the firm number, the common client number, today's ddMMyyyy
                    ' date, then "_Form".
                    uploadfilename = CurrentFirmNumber.Substring(0, 3) & "_" & CurrentCommonClientNumber & "_" & Format(Today, "ddMMyyyy") & "_Form"
                    loDirectoryinfo = New DirectoryInfo((gcLocalOutPutFolder & "\DOCUMENT\" & uploadfilename))
                    If loDirectoryinfo.Exists Then
                        loDirectoryinfo.Delete(True)
                    End If
                    loDirectoryinfo.Create()
                Else
                    ' LoadDocumentImages is called only after the Current* fields above have been
                    ' assigned.
                    LoadDocumentImages()
                End If
            End If
        Catch ex As Exception
            ' An exception from a query, a CInt, the Substring or a directory call skips the
            ' remaining steps and goes to CatchOperations with this form, so the form can be left
            ' partly filled.
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
