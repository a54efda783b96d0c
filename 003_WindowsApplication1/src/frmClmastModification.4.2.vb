' Supports the client-modification form: finding a client or a pending modification request,
' setting which menu buttons are usable, and filling stamp-duty charges into a check-entry grid.
' frmSubFind builds an Oracle query from the login type and mCucat, shows it in a frmCommonSearch
' dialog, splits the returned "¥"-delimited row and passes chosen fields to showClientDetails.
' frmsubNew sets mCucat to "I" for Branch logins, and that value picks which query the next
' frmSubFind runs. setChargesamount reads one franking-charge value for the current branch's state
' and copies it into grid rows that match ticked options. Option Compare Text makes every =
' comparison of strings here case-insensitive, so "save" matches "Save".
Option Compare Text

Imports System.Data.OleDb


Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs at most the searches whose conditions hold: an inward-client search for Branch logins
    ''' when mCucat is "I", and a pending-request search for Branch or HO logins when mCucat is "U".
    ''' It then resets the menu buttons whether or not a search ran or a row was picked.
    ''' </summary>
    Private Sub frmSubFind()

        Try
            Dim mcSql As String = ""
            Dim fclsfind As frmCommonSearch
            Dim mArr() As String
            ' Enum.GetName gives the member name of gLoginType. If gLoginType matches no member,
            ' it returns Nothing, and .Trim throws into the Catch below.
            If ([Enum].GetName(GetType(LoginType), gLoginType).Trim = "Branch") Then
                If mCucat = "I" Then
                    mcSql = ""
                    ' Lists clients with master status 'T' that have an inward record of document
                    ' type '9', status 'I' and a modification type. The (+) marks are Oracle outer
                    ' joins, so a client missing detail, DP or contact rows still appears. The
                    ' result is read later by fixed positions, so changes to this select list need
                    ' checking against the mArr indexes below.
                    mcSql = "select tblldcldetails.cterminalid AS ""UCC Code"" ,  tblclmast.cClientCode as ""ClientCode"", tblclmast.ncommonclientnumber AS ""CommonClientNumber"" ,tblldcldetails.cfirmnumber AS FirmNumber  , tblclmast.cclientname AS ClientName, tblcldetails.cpannumber AS PanNumber, tblldcldetails.cowncode AS LdCode, tblclientinward.nserialno as ""InwardNo"", tblclientinward.cmodtype   from tblclmast, tblcldetails,  tblldcldetails, tblaccounttype, tblcdslcldetails,tblnsdlcldetails,tblldclcontactinfo ,tblclientinward  where tblclmast.ncommonclientnumber =    tblldcldetails.ncommonclientnumber(+)   and tblclmast.cclientcode = tblclientinward.cclientcode  and tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber(+) and tblclmast.ncommonclientnumber =     tblcdslcldetails.ncommonclientnumber(+) and tblclmast.ncommonclientnumber =     tblnsdlcldetails.ncommonclientnumber(+) and tblclmast.ncommonclientnumber =     tblldclcontactinfo.ncommonclientnumber(+) and tblclmast.cclientstatus = 'T'  and tblclientinward.cdoctype ='9'  and trim(tblclientinward.cmodtype) <> ' '  and tblclientinward.cclientstatus = 'I'  and (tblldclcontactinfo.cactiveclient <> 'N' OR      tblnsdlcldetails.cnsdlclstatus <> '04' or   tblcdslcldetails.ccdslstatus <> 'I')   and tblclmast.naccounttype = tblaccounttype.naccounttype "
                    ' This block already runs only for Branch logins, so the branch-code filter
                    ' from Branchfilter is always appended here.
                    If gLoginType = LoginType.Branch Then
                        mcSql += Branchfilter("tblclmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                    End If

                    fclsfind = New frmCommonSearch
                    With fclsfind
                        .pcSearchFormCap = "Find : Client Modification Branch"
                        .pcColWidth = "80,80,80,80"

                        .Height = 348
                        .Width = 850

                        .SearchSQL = mcSql

                        ' Each entry pairs a caption with a column, split by "§", and entries are
                        ' separated by "¥". For example, "Client Code§tblclmast.cClientCode"
                        ' offers the client code as a search field.
                        .SearchFiledsList = "Client Code§tblclmast.cClientCode¥Common ClientNumber§tblclmast.ncommonclientnumber¥Firm Number§tblldcldetails.cfirmnumber¥Client Name§tblclmast.cclientname¥Pan Number§tblcldetails.cpannumber¥Ld Code§tblldcldetails.cowncode¥UCC Code§tblldcldetails.cterminalid¥Inward No§tblclientinward.nserialno "

                        .ShowDialog(Me)
                    End With

                    ' The form is cleared before the result is read, so cancelling the search
                    ' still leaves the controls empty.
                    moLdcommFunc.LD_ClearControls(Me)
                    ' An empty result has no "¥", so Split gives one element, Count is 1 and no
                    ' client is loaded.
                    mArr = Split(fclsfind.pcSearchRetString, "¥")
                    If mArr.Count > 1 Then
                        ' This path passes the literal "0" as the first argument and needs at
                        ' least nine elements in mArr. A shorter row raises an index error that
                        ' goes to the Catch.
                        showClientDetails("0", mArr(2), mArr(3), mArr(8), mArr(7))
                    End If

                    ' The dialog is disposed only after its return string has been read.
                    fclsfind.Dispose()
                    fclsfind = Nothing

                End If
            End If


            ''' Second Section Validations For HO BREANCH Transaction
            If ([Enum].GetName(GetType(LoginType), gLoginType).Trim = "Branch" Or [Enum].GetName(GetType(LoginType), gLoginType).Trim = "HO") And mCucat = "U" Then

                ' Lists update requests not yet marked 'T' or 'X' whose update header has a serial
                ' number. CASE turns nreqtype 1 to 39 into names, and any other value gives
                ' 'Unknown'. DECODE turns status letters into names, with 'UnKnown' for the rest.
                ' The branch name comes over the CMLDLINK database link by a left join, so a
                ' request keeps its row when no branch matches.
                mcSql = ""
                mcSql = " select cldetail.ntrannumber as ""TransNumber"", " & _
                        "       cldetail.ncommonclientnumber as ""CommonClientNumber"", " & _
                        "       cldetail.cfirmnumber as ""FirmNumber"", " & _
                        "       clupdate.cclientcode as ""ClientCode"",  ldcldetails.cterminalid AS ""UCC Code"" , " & _
                        "       clmast.cclientname as ""ClientName"", " & _
                        "       ldcldetails.cowncode as ""LdCodeNo"" , " & _
                        "        tblcldetails.cpannumber as ""PanNumber"" , " & _
                        "       clupdate.cpcrrequestno as ""PCRRequestNo"", " & _
                        "       case cldetail.nreqtype " & _
                        "         when 1 then " & _
                        "          'BankRequest' " & _
                        "         when 2 then " & _
                        "          'DpRequest' " & _
                        "         when 3 then " & _
                        "          'AddressRequest' " & _
                        "         when 4 then " & _
                        "          'ContactRequest' " & _
                        "         when 5 then " & _
                        "          'PoaRequest' " & _
                        "         when 6 then " & _
                        "          'ThirdPartyRequest' " & _
                        "         when 7 then " & _
                        "          'TradeAcCloseDtRequest' " & _
                        "         when 8 then " & _
                        "          'SegmentRequest' " & _
                        "         when 9 then " & _
                        "          'ACDormantRequest' " & _
                        "         when 10 then " & _
                        "          'ExposureSchemeRequest' " & _
                        "         when 11 then " & _
                        "          'SMSRequest' " & _
                        "         when 12 then " & _
                        "          'NominationRequest' " & _
                        "         when 13 then " & _
                        "          'SignatureRequest' " & _
                        "         when 14 then " & _
                        "          'EContractRequest' " & _
                        "         when 15 then " & _
                        "          'NameRequest' " & _
                        "         when 16 then " & _
                        "          'OnlineDietRequest' " & _
                        "         when 17 then " & _
                        "          'PANRequest' " & _
                        "         when 18 then " & _
                        "          'DematAcClosureRequest' " & _
                        "         when 19 then " & _
                        "          'IdProofRequest' " & _
                        "         when 20 then " & _
                        "          'DPNominationRequest' " & _
                        "          when 21 then " & _
                        "          'AuthorisationRequest' " & _
                        "          when 22 then " & _
                        "          'AnnualincomeRequest' " & _
                        "          when 23 then " & _
                        "          'DelinkingRequest' " & _
                        "          when 24 then  " & _
                        "           'OtherDetailsRequest' " & _
                        "          when 25 then  " & _
                        "           'ProxyRequest' " & _
                        "          when 26 then  'ClientDetailsRequest' " & _
                        "          when 27 then  " & _
                        "           'MarginTradingRequest' " & _
                        "          when 28 then  " & _
                        "           'SEBIRetainRequest' " & _
                        "          when 29 then  'PromotionalSMSRequest' " & _
                        "          when 30 then  'MobileTradingRequest' " & _
                        "          when 31 then  'ODINDietRequest' " & _
                        "          when 32 then  'SchemeCodeRequest' " & _
                        "          when 33 then  'ChequeDetails' " & _
                        "          when 34 then  'UserDefinedRequest' " & _
                        "          when 35 then  'AdharUpdateRequest' " & _
                        "          when 36 then  'CategoryChangeRequest' " & _
                        "          when 37 then  'Partenet/CoparcenerRequest' " & _
                        "          when 38 then  'InternetTradingRequest' " & _
                        "          when 39 then  'LocationChangeRequest' " & _
                        "         else " & _
                        "          'Unknown' " & _
                        "       end ""RequestType"", " & _
                        "       clupdate.dtrandate as ""Trans Date"", " & _
                        "       cldetail.cusername as ""UserName"", " & _
                        "       decode(cldetail.CSTATUSFLAG, " & _
                        "              'A', " & _
                        "              'Punched', " & _
                        "              'R', " & _
                        "              'Rejected', " & _
                        "              'S', " & _
                        "              'Scan Verified', " & _
                        "              'D', " & _
                        "              'Dispatch', " & _
                        "              'U', " & _
                        "              'Received', " & _
                        "              'V', " & _
                        "              'Verified', " & _
                        "              'E', " & _
                        "              'Physical Doc Rejected', " & _
                        "              'T', " & _
                        "              'Updated in LD/DP', " & _
                        "              'C', " & _
                        "              'Call Confirm', " & _
                        "              'F' ," & _
                        "               'Call Reject','X','Discard', " & _
                        "             'UnKnown') as ""Status"", " & _
                        "       cldetail.cbranchcode as ""BranchCode"", " & _
                        "       ldbranch.branchname as ""BranchName"" , cldetail.nreqtype as ""Request"" " & _
                        "  from tblclupdaterequest cldetail " & _
                        "  inner join tblclupdate clupdate on cldetail.ntrannumber = clupdate.ntrannumber " & _
                        "  inner join tblclrequestdesc on cldetail.nreqtype = tblclrequestdesc.nrequestno " & _
                        "  inner join tblclmast clmast on cldetail.ncommonclientnumber = clmast.ncommonclientnumber " & _
                        "  inner join tblcldetails tblcldetails on cldetail.ncommonclientnumber = tblcldetails.ncommonclientnumber " & _
                        "  left outer join LDBO.BRANCHHO@CMLDLINK ldbranch on cldetail.cbranchcode = ldbranch.branchcode " & _
                        "    and cldetail.cfirmnumber = ldbranch.firmnumber  " & _
                        "left outer join tblldcldetails ldcldetails on cldetail.ncommonclientnumber =  ldcldetails.ncommonclientnumber and cldetail.cfirmnumber = ldcldetails.cfirmnumber" & _
                        " where  cldetail.CSTATUSFLAG <> 'T' and cldetail.CSTATUSFLAG <> 'X' " & _
                        " and clupdate.nserialno is not null "

                ' Branch users also do not see requests with status 'V' or 'B', while HO users do.
                ' For example, a request at 'V' appears only for HO.
                If [Enum].GetName(GetType(LoginType), gLoginType).Trim = "Branch" And mCucat = "U" Then
                    mcSql += " and cldetail.CSTATUSFLAG <> 'V' and cldetail.CSTATUSFLAG <> 'B' "
                End If

                ' Only Branch logins are limited to their own branches; HO sees requests from all
                ' of them.
                If gLoginType = LoginType.Branch Then
                    mcSql += Branchfilter("clmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                End If


                fclsfind = New frmCommonSearch
                With fclsfind
                    .pcSearchFormCap = "Find : Client Modification HOBR"
                    .pcColWidth = "80,80,80,80"

                    .Height = 348
                    .Width = 850
                    .SearchSQL = mcSql
                    ' Ordering is supplied apart from SearchSQL, so requests are listed by
                    ' transaction number.
                    .OrderBy = " order by cldetail.ntrannumber "
                    .SearchFiledsList = "Client Code§clupdate.cClientCode¥Common ClientNumber§cldetail.nCommonClientNumber¥Trans Number§cldetail.ntrannumber¥Firm Number§cldetail.cfirmnumber¥Client Name§clmast.cclientname¥Branch Code§cldetail.cbranchcode¥PCR RequestNo§clupdate.Cpcrrequestno¥Pan Number§tblcldetails.cpannumber¥Ld Code§ldcldetails.cowncode¥Terminal Code§ldcldetails.cterminalid¥Status§cldetail.CSTATUSFLAG "
                    .ShowDialog(Me)
                End With
                moLdcommFunc.LD_ClearControls(Me)
                mArr = Split(fclsfind.pcSearchRetString, "¥")
                If mArr.Count > 1 Then
                    ' This path reads only the first three fields and passes Nothing for the last
                    ' two arguments, so any row with three or more elements loads.
                    showClientDetails(mArr(0), mArr(1), mArr(2), Nothing, Nothing)
                End If

                fclsfind.Dispose()
                fclsfind = Nothing

            End If

            ' After a search, Branch users may only Save or clear, while other logins may clear or
            ' Edit but not Save. Every other button is disabled, and each hint is set to the
            ' button's name.
            If [Enum].GetName(GetType(LoginType), gLoginType).Trim = "Branch" Then

                For Each btn In brMainMenu.Items
                    If btn.name = "Save" Then
                        btn.enabled = True
                    ElseIf btn.name = "clear" Then
                        btn.enabled = True
                    Else
                        btn.enabled = False
                    End If

                    btn.hint = btn.name
                Next
            Else

                For Each btn In brMainMenu.Items
                    If btn.name = "Save" Then
                        btn.enabled = False
                    ElseIf btn.name = "clear" Then
                        btn.enabled = True
                    ElseIf btn.name = "Edit" Then
                        btn.enabled = True
                    Else
                        btn.enabled = False
                    End If

                    btn.hint = btn.name
                Next
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' For Branch logins this sets mCucat to "I", so the next find runs the inward-client search,
    ''' and it enables every button except Edit. For other logins nothing changes.
    ''' </summary>
    Private Sub frmsubNew()

        Try

            If [Enum].GetName(GetType(LoginType), gLoginType).Trim = "Branch" Then
                mCucat = "I"
                For Each btn In brMainMenu.Items

                    If btn.name = "Edit" Then
                        btn.enabled = False
                    Else
                        btn.enabled = True
                    End If

                Next

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Save is turned off and every other button on, and then frmclear resets the form.
    ''' </summary>
    Private Sub frmsubclear()

        Try

            For Each btn In brMainMenu.Items

                If btn.name = "Save" Then
                    btn.enabled = False
                Else
                    btn.enabled = True
                End If

            Next

            frmclear()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the highest franking charge in the stamp-duty table for the state of the current
    ''' branch and firm. It writes that value into the NAMOUNT cell of each grid row whose
    ''' description matches a ticked option.
    ''' </summary>
    Public Function setChargesamount()

        Dim lcSql As String = ""
        Dim lcErr As String = ""

        lcSql = ""

        Dim lotbl As DataTable = Nothing


        Try
            lcSql = ""
            lcSql &= " select MAX(NFRANKINGCHARGES) AS STAMPDUTYCHARGES from  Tblstatestampduty@cmldlink "
            ' Single quotes in the branch and firm values are doubled, so a value such as O'Neil
            ' becomes O''Neil and stays inside the SQL literal.
            lcSql &= " where cstate = ( SELECT CSTATE FROM LDBO.BRANCHHO@CMLDLINK " & " WHERE BRANCHCODE ='" & Replace(CurrentBranchCode, "'", "''") & "' and FIRMNUMBER = '" & Replace(CurrentFirmNumber, "'", "''") & "' ) "
            lcSql += " and CFIRMNUMBER = '" & Replace(CurrentFirmNumber, "'", "''") & "' "

            lotbl = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErr)

            ' Each row is checked against all three options. Because the descriptions differ, a
            ' row receives the amount at most once. The comparison ignores case, so "proxy stamp
            ' duty" also matches.
            For mRow = 0 To lousrcheckentry.grvwsslcheckentry.RowCount - 1

                If chkProxyDetails.Checked = True Then
                    If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(mRow, "CDESCRIPTION").ToString.Trim = "Proxy Stamp Duty" Then
                        ' MAX over no matching rows still returns one row holding null, and its
                        ' ToString gives an empty amount. If lotbl has no rows or is Nothing, this
                        ' line throws and the Catch handles it.
                        lousrcheckentry.grvwsslcheckentry.SetRowCellValue(mRow, "NAMOUNT", lotbl.Rows(0).Item("STAMPDUTYCHARGES").ToString.Trim)
                    End If
                End If

                If chkMarginTrading.Checked = True Then
                    If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(mRow, "CDESCRIPTION").ToString.Trim = "Margin Trading" Then
                        lousrcheckentry.grvwsslcheckentry.SetRowCellValue(mRow, "NAMOUNT", lotbl.Rows(0).Item("STAMPDUTYCHARGES").ToString.Trim)
                    End If
                End If

                If chkDpDetails.Checked = True Then
                    If lousrcheckentry.grvwsslcheckentry.GetRowCellValue(mRow, "CDESCRIPTION").ToString.Trim = "Stamp Duty" Then
                        lousrcheckentry.grvwsslcheckentry.SetRowCellValue(mRow, "NAMOUNT", lotbl.Rows(0).Item("STAMPDUTYCHARGES").ToString.Trim)
                    End If
                End If

            Next mRow


        Catch ex As Exception
            ' Unlike the other handlers, this one passes Nothing rather than the form to
            ' CatchOperations.
            CatchOperations(ex, Nothing)
        End Try

    End Function

End Class
