' Builds Oracle SQL text for a client profile change request screen, and answers questions about
' the form's current state: whether a request button is present, whether a request tab is already
' open, and whether every open tab passes validation before saving. GetClientQuery picks one of
' six query shapes by queryType and appends optional filters. The other methods read
' ListProfButtons and the pages of tabCtrlProfile. Each page's Tag is read as a RequestStructBase
' and its first control as an IDataOperations. Every method hands exceptions to CatchOperations
' and then returns its type's default value. Option Compare Text makes VB string comparisons in
' this file case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports CCMService.Entity
Imports System.Transactions
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns a SELECT statement chosen by queryType (-1, 1, 2, 3, 4 or 5). Each filter is
    ''' appended only when its argument is not Nothing, and single quotes in values are doubled
    ''' before they are embedded. clientCode and FirmNumber are used only by the default query.
    ''' BranchCode is used only by query 4, and TransNo only by queries -1, 1, 2 and 3. Any other
    ''' queryType leaves str unassigned, so the method returns Nothing.
    ''' </summary>
    Private Function GetClientQuery(Optional ByVal clientCode As String = Nothing, Optional ByVal FirmNumber As String = Nothing, Optional ByVal queryType As Integer = -1, Optional ByVal BranchCode As String = Nothing, Optional ByVal TransNo As String = Nothing) As String
        Try
            ' Declared as Object, so the & concatenations below are late-bound, and the Return
            ' converts the value back to String.
            Dim str As Object

            If (queryType = -1) Then
                ' The default query lists one row per tblclupdate entry with a fixed status set
                ' that leaves out 'X'. Each request flag column is the flag joined to two numbers,
                ' so a bank flag of 'Y' yields "Y,3,1" and a null flag yields ",3,1", because
                ' Oracle concatenation treats null as empty. The last number matches the nreqtype
                ' codes decoded in query 5 (1 Bank, 2 Dp … 40 Commodity). The inner join to
                ' tblclmast drops updates that have no master client row.
                str = " select cldetail.ntrannumber         as ""TransNumber"",        cldetail.cfirmnumber         as ""FirmNumber"",        cldetail.cclientcode         as ""ClientCode"",        decode(cldetail.CSTATUSFLAG,'A','Punched','R','Rejected','S','Scan Verified','D','Dispatch','U','Received','V','Verified','E','Physical Doc Rejected','T','Updated in LD/DP','C','Call Confirm','F','Call Reject','X','Discard','UnKnown')         as ""Status"",        cldetail.cbranchcode         as ""BranchCode"",        ldbranch.branchname          as ""BranchName"",        clmain.cclientname           as ""ClientName"",  case clmain.naccounttype             when 1 then 'Trading Client'            when 2 then 'CDSL Client'            when 3 then 'CDSL and Trading Client'            when 4 then 'NSDL Client'            when 5 then 'NSDL and Trading Client'            when 6 then 'CDSL and NSDL Client'            when 7 then 'Trading,CDSL,NSDL Client'               else 'Unknown'       end ""AccountType"",        clmain.naccounttype           as ""AccountTypeNo"",        cldetail.Cpcrrequestno as ""PCRRequestNo"",        cldetail.ncommonclientnumber as ""CommonClientNumber"",        cldetail.dtrandate           as ""TransDate"",        cldetail.cbankflag ||','||3||','||1        as ""Bank Request"",        cldetail.cdpflag  ||','||3||','||2          as ""Dp Request"",        cldetail.caddressflag  ||','||2||','||3       as ""Address Request"",        cldetail.ccontactflag  ||','||2||','||4       as ""Contact Request"",        cldetail.cpoaflag  ||','||4||','||5           as ""Poa Request"",        cldetail.cthirdpartyflag  ||','||4||','||6    as ""ThirdParty Request"",        cldetail.ctradeacclosureflag ||','||4||','||7 as ""Trade AC Clouse Request"",        cldetail.csegmentflag  ||','||5||','||8       as ""Segment Request"",        cldetail.cdormantflag ||','||4||','||9        as ""Dormant Ac Activate Request"",        cldetail.cexposureschemeflag ||','||3||','||10 as ""Exposure  Request"",        cldetail.csmsflag  ||','||5||','||11           as ""Sms Request"",        cldetail.cnominationflag  ||','||1||','||12    as ""Nominee Request"",        cldetail.csignatureflag ||','||0||','||13      as ""Signature Request"",        cldetail.cecontractflag  ||','||5||','||14     as ""E-Contract Request"",        cldetail.cnamechangeflag  ||','||0||','||15    as ""Name Request"",        cldetail.conlinedietflag  ||','||5||','||16    as ""Online Diet Request"",        cldetail.cpanflag  ||','||4||','||17           as ""Pan Request"",        cldetail.cdematacclosureflag ||','||4||','||18 as ""Demat AC Closure Request"",        cldetail.CIDPROOFFLAG  ||','||2||','||19       as ""Id Proof Request"",        cldetail.cdpnominationflag  ||','||1||','||20  as ""DP Nominee Request"",        cldetail.cauthorisationchangeflag  ||','||4||','||21  as ""Authorisation Request"" ,        cldetail.cannualincomeflag || ',' || 5 || ',' || 22 as ""Annualincome Request"",        cldetail.cdelinkingflag || ',' || 0 || ',' || 23 as ""Delinking Request"",       cldetail.ccommodityupdateflag  ||','||5||','||40       as ""Commodity Details Request"",        ldcldetails.cowncode as ""LdCodeNo"" ,        cldetail.cformnumber as ""FormNumber"", tblpcrformtypelookup.Cformtype as ""FormType""     from tblclupdate cldetail  inner join tblclmast clmain on clmain.ncommonclientnumber = " & "                                cldetail.ncommonclientnumber  left outer join tblpcrformtypelookup on tblpcrformtypelookup.nformno = cldetail.nformtype  left outer join LDBO.BRANCHHO@CMLDLINK ldbranch on cldetail.cbranchcode = " & "                                                    ldbranch.branchcode and cldetail.cfirmnumber = ldbranch.firmnumber  left outer join tblldcldetails ldcldetails on cldetail.ncommonclientnumber = " & " ldcldetails.ncommonclientnumber and cldetail.cfirmnumber = ldcldetails.cfirmnumber " & " where 1 = 1 and CSTATUSFLAG in ('A', 'S', 'R', 'D', 'U', 'V', 'E', 'T','C','F') "
                ' Both sides are trimmed and upper-cased, so " ab01 " and "AB01" select the same
                ' client.
                If (clientCode IsNot Nothing) Then str = str & " and upper(trim(cldetail.cclientcode)) = upper('" & clientCode.Trim().Replace("'", "''") & "')"
                If (FirmNumber IsNot Nothing) Then str = str & " and upper(trim(cldetail.cfirmnumber)) = upper('" & FirmNumber.Trim().Replace("'", "''") & "')"
                ' The transaction number is compared as a quoted literal, leaving any type
                ' conversion of ntrannumber to the database.
                If (TransNo IsNot Nothing) Then str = str & " and cldetail.ntrannumber = '" & TransNo.Replace("'", "''") & "'"

            ElseIf (queryType = 1) Then 'LD Query
                ' Query 1 decodes each flag to 'Yes' only when it equals 'Y'; any other value,
                ' including null, becomes 'No'. Unlike the default query, the form type lookup
                ' here is an inner join, so updates with an unmatched nformtype are excluded. The
                ' client master is a left join, so ClientName may be null. CheckForCurrentStatus
                ' is placed directly after "in", so it must produce a complete parenthesised list.
                str = "select cldetail.cfirmnumber as ""FirmNumber"",        cldetail.cclientcode as ""ClientCode"",        cldetail.ntrannumber as ""TransNumber"",        decode(cldetail.CSTATUSFLAG,'A','Punched','R','Rejected','S','Scan Verified','D','Dispatch','U','Received','V','Verified','E','Physical Doc Rejected','T','Updated in LD/DP','C','Call Confirm','F','Call Reject','X','Discard','UnKnown')         as ""Status"",        clmain.cclientname   as ""ClientName"",       case clmain.naccounttype             when 1 then 'Trading Client'            when 2 then 'CDSL Client'            when 3 then 'CDSL and Trading Client'            when 4 then 'NSDL Client'            when 5 then 'NSDL and Trading Client'            when 6 then 'CDSL and NSDL Client'            when 7 then 'Trading,CDSL,NSDL Client'               else 'Unknown'       end ""AccountType"",        clmain.naccounttype          as ""AccountTypeNo"",        cldetail.cbranchcode         as ""BranchCode"",        ldbranch.branchname          as ""BranchName"",        cldetail.ncommonclientnumber as ""CommonClientNumber"",        cldetail.Cpcrrequestno as ""PCRRequestNo"",        cldetail.dtrandate as ""TransDate"",        decode(cbankflag, 'Y', 'Yes', 'No') as ""BankRequest"",        decode(cdpflag, 'Y', 'Yes', 'No') as ""DpRequest"",        decode(caddressflag, 'Y', 'Yes', 'No') as ""AddressRequest"",        decode(ccontactflag, 'Y', 'Yes', 'No') as ""ContactRequest"",        decode(CIDPROOFFLAG, 'Y', 'Yes', 'No') as ""IdProofRequest"",        decode(cpoaflag, 'Y', 'Yes', 'No') as ""PoaRequest"",        decode(cthirdpartyflag, 'Y', 'Yes', 'No') as ""ThirdPartyRequest"",        decode(ctradeacclosureflag, 'Y', 'Yes', 'No') as ""TradeAcCloseDtRequest"",        decode(cdematacclosureflag, 'Y', 'Yes', 'No') as ""DematAcClosureRequest"",        decode(csegmentflag, 'Y', 'Yes', 'No') as ""SegmentRequest"",        decode(cdormantflag, 'Y', 'Yes', 'No') as ""ACDormantRequest"",        decode(cexposureschemeflag, 'Y', 'Yes', 'No') as ""ExposureRequest"",        decode(csmsflag, 'Y', 'Yes', 'No') as ""SMSRequest"",        decode(cnominationflag, 'Y', 'Yes', 'No') as ""NominationRequest"",        decode(csignatureflag, 'Y', 'Yes', 'No') as ""SignatureRequest"",        decode(cpanflag, 'Y', 'Yes', 'No') as ""PanRequest"",        decode(cecontractflag, 'Y', 'Yes', 'No') as ""EConfirmRequest"",        decode(cnamechangeflag, 'Y', 'Yes', 'No') as ""NameRequest"",        decode(conlinedietflag, 'Y', 'Yes', 'No') as ""OnlineDietRequest"",        decode(cdpnominationflag, 'Y', 'Yes', 'No') as ""DPNominationRequest"",        decode(cauthorisationchangeflag, 'Y', 'Yes', 'No') as ""AuthorisationRequest"" ,        decode(cannualincomeflag, 'Y', 'Yes', 'No') as ""AnnualincomeRequest"" ,       decode(cdelinkingflag, 'Y', 'Yes', 'No') as ""DelinkingRequest"" ,       decode(ccommodityupdateflag, 'Y', 'Yes', 'No') as ""CommodityRequest"" ,       ldcldetails.cowncode as ""LdCodeNo"" ,        cldetail.cformnumber as ""FormNumber"" , tblpcrformtypelookup.Cformtype as ""FormType""      from tblclupdate cldetail   inner join tblpcrformtypelookup on tblpcrformtypelookup.nformno = cldetail.nformtype  left outer join tblclmast clmain on clmain.ncommonclientnumber = " & "                                cldetail.ncommonclientnumber  left outer join LDBO.BRANCHHO@CMLDLINK ldbranch on cldetail.cbranchcode = " & "                                                    ldbranch.branchcode  " & " and cldetail.cfirmnumber = ldbranch.firmnumber  " & " left outer join tblldcldetails ldcldetails on cldetail.ncommonclientnumber = " & " ldcldetails.ncommonclientnumber and cldetail.cfirmnumber = ldcldetails.cfirmnumber " & " where CSTATUSFLAG in " & CheckForCurrentStatus
                If (TransNo IsNot Nothing) Then str = str & " and cldetail.ntrannumber = '" & TransNo.Replace("'", "''") & "'"
            ElseIf (queryType = 2) Then 'Call Confirm and Call Reject
                ' Query 2 returns only the identifying and status columns, with no request flags
                ' and no join to tblldcldetails.
                str = "select cldetail.cfirmnumber as ""FirmNumber"",        cldetail.cclientcode as ""ClientCode"",        cldetail.ntrannumber as ""TransNumber"",        decode(cldetail.CSTATUSFLAG,'A','Punched','R','Rejected','S','Scan Verified','D','Dispatch','U','Received','V','Verified','E','Physical Doc Rejected','T','Updated in LD/DP','C','Call Confirm','F','Call Reject','X','Discard','UnKnown')         as ""Status"",        clmain.cclientname   as ""ClientName"",  case clmain.naccounttype             when 1 then 'Trading Client'            when 2 then 'CDSL Client'            when 3 then 'CDSL and Trading Client'            when 4 then 'NSDL Client'            when 5 then 'NSDL and Trading Client'            when 6 then 'CDSL and NSDL Client'            when 7 then 'Trading,CDSL,NSDL Client'               else 'Unknown'       end ""AccountType"",        clmain.naccounttype           as ""AccountTypeNo"",        cldetail.cbranchcode         as ""BranchCode"",        ldbranch.branchname          as ""BranchName"",        cldetail.ncommonclientnumber as ""CommonClientNumber"",        cldetail.Cpcrrequestno as ""PCRRequestNo"",        cldetail.dtrandate as ""TransDate"",        cldetail.cformnumber as ""FormNumber""   from tblclupdate cldetail  inner join tblclmast clmain on clmain.ncommonclientnumber = " & "                                cldetail.ncommonclientnumber  left outer join LDBO.BRANCHHO@CMLDLINK ldbranch on cldetail.cbranchcode = " & "                                                    ldbranch.branchcode  " & " and cldetail.cfirmnumber = ldbranch.firmnumber  " & " where  CSTATUSFLAG in " & CheckForCurrentStatus
                If (TransNo IsNot Nothing) Then str = str & " and cldetail.ntrannumber = '" & TransNo.Replace("'", "''") & "'"
            ElseIf (queryType = 3) Then
                ' Query 3 returns identifying columns plus the LD own code, filtered by the status
                ' list from CheckForCurrentStatus.
                str = " select cldetail.cclientCode         as ""ClientCode"",        cldetail.ntrannumber as ""TransNumber"",        decode(cldetail.CSTATUSFLAG,'A','Punched','R','Rejected','S','Scan Verified','D','Dispatch','U','Received','V','Verified','E','Physical Doc Rejected','T','Updated in LD/DP','C','Call Confirm','F','Call Reject','X','Discard','UnKnown')         as ""Status"",        clmain.cclientname           as ""ClientName"",  case clmain.naccounttype             when 1 then 'Trading Client'            when 2 then 'CDSL Client'            when 3 then 'CDSL and Trading Client'            when 4 then 'NSDL Client'            when 5 then 'NSDL and Trading Client'            when 6 then 'CDSL and NSDL Client'            when 7 then 'Trading,CDSL,NSDL Client'               else 'Unknown'       end ""AccountType"",        clmain.naccounttype           as ""AccountTypeNo"",        cldetail.cbranchcode         as ""BranchCode"",        ldbranch.branchname          as ""BranchName"",        cldetail.Cpcrrequestno as   ""PCRRequestNo"",        cldetail.ncommonclientnumber as ""CommonClientNumber"",        ldcldetails.cowncode as ""LdCodeNo""   from tblclupdate cldetail  inner join tblclmast clmain on clmain.ncommonclientnumber = " & "                                cldetail.ncommonclientnumber  left outer join LDBO.BRANCHHO@CMLDLINK ldbranch on cldetail.cbranchcode = " & "                                                    ldbranch.branchcode  " & " and cldetail.cfirmnumber = ldbranch.firmnumber " & " left outer join tblldcldetails ldcldetails on cldetail.ncommonclientnumber = " & " ldcldetails.ncommonclientnumber and cldetail.cfirmnumber = ldcldetails.cfirmnumber  " & " where CSTATUSFLAG in " & CheckForCurrentStatus
                ' The branch filter comes from the text of butEditBranchCode on the form, not from
                ' the BranchCode argument, so this query depends on that control's current
                ' contents.
                If (Not String.IsNullOrEmpty(butEditBranchCode.Text.Trim())) Then str = str & " and upper(trim(cldetail.cbranchcode)) = upper('" & butEditBranchCode.Text.Trim().Replace("'", "''") & "')"
                If (TransNo IsNot Nothing) Then str = str & " and cldetail.ntrannumber = '" & TransNo.Replace("'", "''") & "'"
            ElseIf (queryType = 4) Then
                ' Query 4 returns branch code and name pairs; the inner join keeps only updates
                ' whose branch and firm match a row in the linked branch table. One pair is
                ' returned per matching update, since there is no DISTINCT.
                str = "select cldetail.cbranchcode as ""BranchCode"",        ldbranch.branchname  as ""BranchName""   from tblclupdate cldetail  inner join LDBO.BRANCHHO@CMLDLINK ldbranch on cldetail.cbranchcode = " & "                                               ldbranch.branchcode " & " and cldetail.cfirmnumber = ldbranch.firmnumber " & " where 1 = 1 and cldetail.CstatusFlag in " & CheckForCurrentStatus
                If (BranchCode IsNot Nothing) Then
                    ' A BranchCode of spaces only is treated like Nothing, and no branch filter is
                    ' added.
                    If (Not String.IsNullOrEmpty(BranchCode.Trim())) Then str = str & " and upper(trim(cldetail.cbranchcode)) = upper('" & BranchCode.Trim().Replace("'", "''") & "')"
                End If
            ElseIf (queryType = 5) Then
                ' Query 5 returns one row per entry in tblclupdaterequest rather than per update.
                ' nreqtype is decoded to a request name, and CallStatus is derived in two steps.
                ' When cconfirm is 'Y', ccallconfirm maps C/F/P to Call Confirm/Call Reject/Call
                ' Pending, and any other value is null. When cconfirm is 'N' the result is 'NA'.
                ' No WHERE clause or status filter is added, and all optional arguments are
                ' ignored in this branch.
                str = " select clupdate.cformnumber as ""FormNumber"" , cldetail.ntrannumber as ""TransNumber"",        cldetail.cfirmnumber as ""FirmNumber"",        cldetail.ncommonclientnumber as ""CommonClientNumber"",        clupdate.cclientcode as ""ClientCode"",        clmast.cclientname as ""ClientName"",        ldcldetails.cowncode as ""LdCodeNo"" ,        clupdate.cpcrrequestno as ""PCRRequestNo"",        case cldetail.nreqtype          when 1 then           'BankRequest'          when 2 then           'DpRequest'          when 3 then           'AddressRequest'          when 4 then           'ContactRequest'          when 5 then           'PoaRequest'          when 6 then           'ThirdPartyRequest'          when 7 then           'TradeAcCloseDtRequest'          when 8 then           'SegmentRequest'          when 9 then           'ACDormantRequest'          when 10 then           'ExposureSchemeRequest'          when 11 then           'SMSRequest'          when 12 then           'NominationRequest'          when 13 then           'SignatureRequest'          when 14 then           'EContractRequest'          when 15 then           'NameRequest'          when 16 then           'OnlineDietRequest'          when 17 then           'PANRequest'          when 18 then           'DematAcClosureRequest'          when 19 then           'IdProofRequest'          when 20 then           'DPNominationRequest'           when 21 then           'AuthorisationRequest'           when 22 then           'AnnualincomeRequest'           when 23 then           'DelinkingRequest'           when 40 then           'CommodityRequest'          else           'Unknown'        end ""RequestType"",        cldetail.dtrandate as ""Trans Date"",        cldetail.cusername as ""UserName"",        decode(cldetail.CSTATUSFLAG,               'A',               'Punched',               'R',               'Rejected',               'S',               'Scan Verified',               'D',               'Dispatch',               'U',               'Received',               'V',               'Verified',               'E',               'Physical Doc Rejected',               'T',               'Updated in LD/DP',               'C',               'Call Confirm',               'F' ,               'Call Reject','X','Discard',              'UnKnown') as ""Status"",        cldetail.cbranchcode as ""BranchCode"",        ldbranch.branchname as ""BranchName"" , decode(tblclrequestdesc.cconfirm ,'Y', " & " decode(clupdate.ccallconfirm, " & " 'C', " & " 'Call Confirm', " & " 'F', " & " 'Call Reject', 'P', " & " 'Call Pending'),'N','NA') as ""CallStatus"",  cldetail.nreqtype as ""Request""   from tblclupdaterequest cldetail  " & " inner join tblclupdate clupdate on " & "cldetail.ntrannumber = clupdate.ntrannumber " & "  inner join tblclrequestdesc on cldetail.nreqtype = tblclrequestdesc.nrequestno   inner join tblclmast clmast on cldetail.ncommonclientnumber = clmast.ncommonclientnumber   left outer join LDBO.BRANCHHO@CMLDLINK ldbranch on cldetail.cbranchcode = " & "ldbranch.branchcode                    and " & "cldetail.cfirmnumber = ldbranch.firmnumber  left outer join tblldcldetails ldcldetails on cldetail.ncommonclientnumber = " & " ldcldetails.ncommonclientnumber and cldetail.cfirmnumber = ldcldetails.cfirmnumber "
            End If

            ' Returns the query text unexecuted; running it is left to the caller.
            Return str

        Catch ex As Exception
            ' After CatchOperations the function ends without a Return, so the caller receives
            ' Nothing.
            CatchOperations(ex, Me)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Reports whether ListProfButtons holds a button for the given request type. The match uses
    ''' the button's ForeColor as an ARGB integer, so a button counts only when its colour value
    ''' equals RequestType exactly.
    ''' </summary>
    Private Function ClientGotRequest(ByVal RequestType As Integer) As Boolean
        Try
            ' The Select is an identity projection, so the count equals the number of buttons
            ' passing the Where test.
            Dim count = ListProfButtons.Where(Function(ad As SimpleButton) CInt(ad.Appearance.ForeColor.ToArgb()) = RequestType).[Select](Of SimpleButton)(Function(ad As SimpleButton) ad).Count()
            If count = 0 Then
                Return False
            End If
            ' Reached when one or more buttons match; duplicates still give True.
            Return True
        Catch ex As Exception
            ' After the exception is handled the function falls through and returns False, the
            ' Boolean default.
            CatchOperations(ex, Me)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Looks for an already-open tab for a request type and returns a pair: True with that tab's
    ''' RequestStructBase, or False with Nothing. Only the first matching page is returned when
    ''' several share the same DocTypeRequest.
    ''' </summary>
    Private Function GetReqOpenUserControl(ByVal RequestType As Integer) As Tuple(Of Boolean, RequestStructBase)
        Try
            Dim Struct As RequestStructBase
            Struct = Nothing

            ' With no pages the search is skipped and (False, Nothing) is returned.
            If tabCtrlProfile.TabPages.Count > 0 Then
                Struct = _
                    tabCtrlProfile.TabPages.Where(
                           Function(ad)
                               ' Pages without a Tag are skipped. A Tag of any other type makes
                               ' the CType fail, which ends in CatchOperations and a Nothing
                               ' result instead of a tuple.
                               If Not CType(ad, XtraTabPage).Tag Is Nothing Then
                                   Return CType(CType(ad, XtraTabPage).Tag, RequestStructBase).DocTypeRequest = RequestType
                               End If
                               Return False
                           End Function).Select(Function(ad) CType(CType(ad, XtraTabPage).Tag, RequestStructBase)).FirstOrDefault()

                ' FirstOrDefault yields Nothing when no page matched, which sends control to the
                ' False result below.
                If Not Struct Is Nothing Then
                    Return New Tuple(Of Boolean, RequestStructBase)(True, Struct)
                End If
            End If

            ' Struct is always Nothing here, so callers can rely on Item1 alone.
            Return New Tuple(Of Boolean, RequestStructBase)(False, Struct)

        Catch ex As Exception
            ' Passes Nothing instead of the form, unlike the other handlers here. The function
            ' then returns Nothing rather than a tuple, so callers reading Item1 must allow for
            ' that.
            CatchOperations(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Gate run before saving: it fails when nothing is open and otherwise asks each tab's editor
    ''' whether its data is valid.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        Try

            ' An empty tab control means no request was opened for editing, so the user is told
            ' and the save is refused.
            If tabCtrlProfile.TabPages.Count = 0 Then
                ZensatroShowMessage("No data edited for Saving. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If

            If tabCtrlProfile.TabPages.Count > 0 Then
                ' Pages are checked in tab order, and checking stops at the first page that fails.
                For Each tabPagesCustom As XtraTabPage In tabCtrlProfile.TabPages
                    ' The first control on each page is taken as the editor. If it does not
                    ' implement IDataOperations, TryCast yields Nothing and the call raises an
                    ' exception, which leads to the handler and a False result.
                    If Not TryCast(tabPagesCustom.Controls(0), IDataOperations).ValidForSave() Then
                        ' Selects the failing page so the user sees the editor that refused the
                        ' save.
                        tabCtrlProfile.SelectedTabPage = tabPagesCustom
                        Return False
                    End If
                Next
            End If

            Return True

        Catch ex As Exception
            ' After the handler runs, the function returns False, so any exception during
            ' validation also blocks the save.
            CatchOperations(ex, Me)
        End Try
    End Function


End Class
