' Lists client profile change requests in a date range and status, lets the user tick rows, and on
' Save sends each ticked transaction to a stored procedure, then reloads the grid. Load fills the
' status lookup according to gCompanyinfo(16). Refresh maps the chosen lookup code to the status
' passed to loaddata, which builds one of two queries and binds the grid. callProcedure walks the
' ticked rows and leaves the raw result in LnRetval for CmdSave to read. For "0022" only, a
' double-click runs SelectRecord to fill ReturnData and opens FrmDalvezoPCR on it. Option Compare
' Text makes string comparisons such as lestatus.Text = "Update" case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns

Public Class frmPcrDirectTransfer
    ''' <summary>
    ''' Raw result of the last procedure call. Its first two characters are a code ("99" success,
    ''' "01" error, with the message after "~"). CmdSave reads it after callProcedure; empty means
    ''' no procedure was run.
    ''' </summary>
    Dim LnRetval As String = ""
    ''' <summary>
    ''' One check editor shared by every reload. It stores the strings "1" and "0", which match the
    ''' '0' literal the queries return for the Select column.
    ''' </summary>
    Dim loRepositoryItemCheckEdit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Filled by SelectRecord with field name to value for the focused row, plus one extra entry
    ''' keyed by RequestCaption that holds the request object. ShowDialog hands it out.
    ''' </summary>
    Dim ReturnData As Hashtable = Nothing
    ''' <summary>
    ''' Maps display names such as "Bank Request" to request objects. The double-click handler
    ''' replaces it with a new Hashtable before each SelectRecord, because CreateRequestTable uses
    ''' Add, which throws on keys already present.
    ''' </summary>
    Dim RequestTable As Hashtable = Nothing
    ''' <summary>
    ''' Key under which SelectRecord stores the request object in ReturnData, for example
    ''' "BankRequestType".
    ''' </summary>
    Dim RequestCaption As String = String.Empty
    ''' <summary>
    ''' Form-level SQL buffer. Each company branch of loaddata resets it to empty before building
    ''' its query.
    ''' </summary>
    Dim lcsql As String = ""
    Dim lodatatable As New DataTable
    Friend CurrentAdvRequestTypenew As ProfileRequestAdvBrowsenew = Nothing

    ''' <summary>
    ''' status is compared with clupdate.cstatusflag, except where the physical-reject or "V" rules
    ''' below replace it. The grid columns are then configured from the column names the chosen
    ''' query returns.
    ''' </summary>
    Private Function loaddata(ByVal status As String, Optional ByVal pcrrequestno As String = "")
        Try

            ' Two query shapes. The "0022" query adds FormNumber and CallStatus and uses DISTINCT.
            ' The "0035" query has more request-type labels plus the status labels X and B.
            If gCompanyinfo(16) = "0022" Then
                lcsql = ""
                ' The RequestType labels produced here are what SelectRecord turns into
                ' RequestTable keys by inserting a space, e.g. 'BankRequest' becomes "Bank
                ' Request". CallStatus is 'NA' when cconfirm is 'N'. It is null when cconfirm is
                ' anything else, or when cconfirm is 'Y' but ccallconfirm is not C, F or P. The
                ' left outer joins keep requests that have no LdCode row.
                lcsql += "Select distinct clupdate.cformnumber as ""FormNumber"" , clupdate.cpcrrequestno ""PCRNo"",  " +
                         "tblldcldetails.cowncode ""LdCode"",  " +
                         "clmast.cclientname ""ClientName"",  " +
                         "clupdate.ntrannumber ""CurrentTransNumber"", " +
                         "clupdate.ncommonclientnumber ""CurrentCommonClientNumber"", " +
                         "clupdate.cfirmnumber ""CurrentFirmNumber"" , " +
                         "clupdate.cbranchcode ""CurrentBranchCode"" ,  " +
                             "  case cldetail.nreqtype " +
                              "    when 1 then " +
                              "     'BankRequest' " +
                              "    when 2 then " +
                              "     'DpRequest' " +
                              "    when 3 then " +
                              "     'AddressRequest' " +
                              "    when 4 then " +
                              "     'ContactRequest' " +
                              "    when 5 then " +
                              "     'PoaRequest' " +
                              "    when 6 then " +
                              "     'ThirdPartyRequest' " +
                              "    when 7 then " +
                              "     'TradeAcCloseDtRequest' " +
                              "    when 8 then " +
                              "     'SegmentRequest' " +
                              "    when 9 then " +
                              "     'ACDormantRequest' " +
                              "    when 10 then " +
                              "     'ExposureSchemeRequest' " +
                              "    when 11 then " +
                              "     'SMSRequest'" +
                              "    when 12 then " +
                              "     'NominationRequest' " +
                              "    when 13 then " +
                              "     'SignatureRequest' " +
                              "    when 14 then " +
                              "     'EContractRequest'" +
                              "    when 15 then " +
                              "     'NameRequest'" +
                              "    when 16 then " +
                              "     'OnlineDietRequest'" +
                              "    when 17 then " +
                              "     'PANRequest'" +
                              "    when 18 then " +
                              "     'DematAcClosureRequest'" +
                              "    when 19 then " +
                              "     'IdProofRequest'" +
                              "    when 20 then " +
                              "     'DPNominationRequest' " +
                              "     when 21 then " +
                              "     'AuthorisationRequest' " +
                              "     when 22 then " +
                              "     'AnnualIncomeRequest' " +
                              "     when 23 then " +
                              "     'DelinkingRequest' " +
                              "     when 40 then  'Commodity Details Request'" +
                              "    else " +
                              "     'Unknown'" +
                              "  end ""RequestType"", " +
                               " decode(cldetail.CSTATUSFLAG, " +
                                     "     'A', " +
                                     "     'Punched', " +
                                     "     'R', " +
                                     "     'Rejected', " +
                                     "     'S', " +
                                     "     'Scan Verified', " +
                                     "     'D', " +
                                     "     'Dispatch', " +
                                     "     'U', " +
                                     "     'Received', " +
                                     "     'V', " +
                                     "     'Verified', " +
                                     "     'E', " +
                                     "     'Physical Doc Rejected', " +
                                     "     'T', " +
                                     "     'Updated in LD/DP', " +
                                     "     'UnKnown') as ""CurrentStatus"",  " +
                                      " decode(tblclrequestdesc.cconfirm ,'Y',  decode(clupdate.ccallconfirm,  'C',  'Call Confirm',  'F',  'Call Reject', 'P',  'Call Pending'),'N','NA') as ""CallStatus"",'0' as ""Select""   " +
                 " from tblclupdaterequest cldetail  " +
                 " inner join tblclupdate clupdate on cldetail.ntrannumber = clupdate.ntrannumber  " +
                 " inner join tblclrequestdesc on cldetail.nreqtype = tblclrequestdesc.nrequestno  " +
                 " inner join tblclmast clmast on cldetail.ncommonclientnumber = clmast.ncommonclientnumber " +
                 " left outer join tblldcldetails on clupdate.ncommonclientnumber = tblldcldetails.ncommonclientnumber " +
                 " and clupdate.cfirmnumber = tblldcldetails.cfirmnumber  " +
                 " left outer join LDBO.BRANCHHO@CMLDLINK ldbranch on cldetail.cbranchcode = ldbranch.branchcode " +
                 "                   and cldetail.cfirmnumber = ldbranch.firmnumber " +
                " where clupdate.ncommonclientnumber = clmast.ncommonclientnumber"
                ' Formatting dtrandate to text and back drops its time, so the range covers whole
                ' days inclusively. With both pickers on today, any time today matches. .NET "MM"
                ' is the month, matching Oracle's "mm".
                lcsql += "  And To_Date(to_char(clupdate.dtrandate,'dd/mm/yyyy'),'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                lcsql += "  And To_Date(to_char(clupdate.dtrandate,'dd/mm/yyyy'),'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                ' A ticked physical-reject box replaces the status filter entirely. It lists rows
                ' flagged for physical rejection whose header status is not yet V or T, whatever
                ' status was passed.
                If chkPhysicalreject.Checked = True Then
                    lcsql += " and clupdate.cphysicalrejectstatus = 'Y' "
                    lcsql += " and clupdate.cstatusflag not in ( 'V', 'T' ) "
                Else
                    ' The lookup code "V" filters the header flag on S, U or D and ignores the
                    ' status argument; refresh passes "B" here. The filter uses the header flag,
                    ' while CurrentStatus shows the detail row's flag.
                    If lestatus.EditValue = "V" Then
                        lcsql += "  And clupdate.cstatusflag IN ('S','U','D') "
                    Else
                        ' Refresh passes "S" for lookup U and "V" for lookup T. Save reloads this
                        ' company with "S".
                        lcsql += "  And clupdate.cstatusflag ='" & status & "' "
                    End If
                End If
            ElseIf gCompanyinfo(16) = "0035" Then
                lcsql = ""
                ' The request-type labels differ from the "0022" list in places (18 and 21). Only
                ' the "0022" path uses them as RequestTable keys.
                lcsql += " select " +
                         " clupdate.cpcrrequestno ""PCRNo"",  " +
                         "tblldcldetails.cowncode ""LdCode"",  " +
                         "clmast.cclientname ""ClientName"",  " +
                         "clupdate.ntrannumber ""CurrentTransNumber"", " +
                         "clupdate.ncommonclientnumber ""CurrentCommonClientNumber"", " +
                         "clupdate.cfirmnumber ""CurrentFirmNumber"" , " +
                         "clupdate.cbranchcode ""CurrentBranchCode"" ,  " +
                             "  case cldetail.nreqtype " +
                              "    when 1 then " +
                              "     'BankRequest' " +
                              "    when 2 then " +
                              "     'DpRequest' " +
                              "    when 3 then " +
                              "     'AddressRequest' " +
                              "    when 4 then " +
                              "     'ContactRequest' " +
                              "    when 5 then " +
                              "     'PoaRequest' " +
                              "    when 6 then " +
                              "     'ThirdPartyRequest' " +
                              "    when 7 then " +
                              "     'TradeAcCloseDtRequest' " +
                              "    when 8 then " +
                              "     'SegmentRequest' " +
                              "    when 9 then " +
                              "     'ACDormantRequest' " +
                              "    when 10 then " +
                              "     'ExposureSchemeRequest' " +
                              "    when 11 then " +
                              "     'SMSRequest'" +
                              "    when 12 then " +
                              "     'NominationRequest' " +
                              "    when 13 then " +
                              "     'SignatureRequest' " +
                              "    when 14 then " +
                              "     'EContractRequest'" +
                              "    when 15 then " +
                              "     'NameRequest'" +
                              "    when 16 then " +
                              "     'OnlineDietRequest'" +
                              "    when 17 then " +
                              "     'PANRequest'" +
                              "    when 18 then " +
                              "     'ClosureRequest'" +
                              "    when 19 then " +
                              "     'IdProofRequest'" +
                              "    when 20 then " +
                              "     'DPNominationRequest' " +
                              "     when 21 then " +
                              "     'AuthoDetailnRequest' " +
                              "     when 22 then " +
                              "     'AnnualIncomeRequest' " +
                              "     when 23 then " +
                              "     'DelinkingRequest' " +
                              "     when 24 then " +
                              "      'OtherDetailsRequest' " +
                              "     when 25 then " +
                              "      'ProxyRequest' " +
                              "     when 26 then  'ClientDetailsRequest' " +
                              "     when 27 then " +
                              "      'MarginTradingRequest' " +
                              "     when 28 then " +
                              "      'SEBIRetainRequest' " +
                              "     when 29 then  'PromotionalSMSRequest' " +
                              "     when 30 then  'MobileTradingRequest' " +
                              "     when 31 then  'ODINDietRequest' " +
                              "     when 32 then  'SchemeCodeRequest' " +
                              "     when 33 then  'ChequeRequest' " +
                              "     when 34 then  'UserDefinedRequest' " +
                              "     when 35 then  'AdharUpdateRequest' " +
                              "     when 36 then  'CategoryChangeRequest' " +
                              "     when 37 then  'Partenet/CoparcenerRequest' " +
                              "     when 38 then  'InternetTradingRequest' " +
                              "    else " +
                              "     'Unknown'" +
                              "  end ""RequestType"", " +
                               " decode(cldetail.CSTATUSFLAG, " +
                                     "     'A', " +
                                     "     'Punched', " +
                                     "     'R', " +
                                     "     'Rejected', " +
                                     "     'S', " +
                                     "     'Scan Verified', " +
                                     "     'D', " +
                                     "     'Dispatch', " +
                                     "     'U', " +
                                     "     'Received', " +
                                     "     'V', " +
                                     "     'Verified', " +
                                     "     'E', " +
                                     "     'Physical Doc Rejected', " +
                                     "     'T', " +
                                     "     'Updated in LD/DP', " +
                                      "     'X' ,  " +
                                      "   'Discarded', " +
                                          "     'B', " +
                                     "     'Verified At Branch', " +
                                     "     'UnKnown') as ""CurrentStatus"",  '0' as ""Select""   " +
                 " from tblclupdaterequest cldetail  " +
                 " inner join tblclupdate clupdate on cldetail.ntrannumber = clupdate.ntrannumber  " +
                 " inner join tblclrequestdesc on cldetail.nreqtype = tblclrequestdesc.nrequestno  " +
                 " inner join tblclmast clmast on cldetail.ncommonclientnumber = clmast.ncommonclientnumber " +
                 " left outer join tblldcldetails on clupdate.ncommonclientnumber = tblldcldetails.ncommonclientnumber " +
                 " and clupdate.cfirmnumber = tblldcldetails.cfirmnumber  " +
                 " left outer join LDBO.BRANCHHO@CMLDLINK ldbranch on cldetail.cbranchcode = ldbranch.branchcode " +
                 "                   and cldetail.cfirmnumber = ldbranch.firmnumber " +
                 " where clupdate.ncommonclientnumber = clmast.ncommonclientnumber"


                lcsql += "  And To_Date(to_char(clupdate.dtrandate,'dd/mm/yyyy'),'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                lcsql += "  And To_Date(to_char(clupdate.dtrandate,'dd/mm/yyyy'),'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                ' Both sides are trimmed, so a flag padded with spaces still matches. The status
                ' argument is used as given, with no physical-reject or "V" substitution.
                lcsql += "  And trim(clupdate.cstatusflag) = trim('" & status & "') "

            End If
            ' GetDataTable is called with whatever lcsql holds, and its result replaces the grid's
            ' source on every load.
            lodatatable = GetDataTable(lcsql)
            grconPcrTransfer.DataSource = lodatatable
            ' An empty result only shows a message; the column setup below still runs.
            If grvwpcrScanUpdate.RowCount = 0 Then
                XtraMessageBox.Show("Data Not Found", "ZENSATRO - " & Me.Text)
            End If

            ' The Select cells hold the strings "1"/"0". callProcedure compares them with the
            ' number 1, which VB's loose conversion accepts.
            loRepositoryItemCheckEdit.ValueChecked = "1"
            loRepositoryItemCheckEdit.ValueUnchecked = "0"
            grvwpcrScanUpdate.Columns.Item("Select").ColumnEdit = loRepositoryItemCheckEdit
            ' Firm and branch are hidden but stay in each row, because callProcedure reads them to
            ' build the procedure parameters.
            grvwpcrScanUpdate.Columns.Item("CurrentFirmNumber").Visible = False
            grvwpcrScanUpdate.Columns.Item("CurrentBranchCode").Visible = False
            ' The view is editable so that the Select checkbox works; every other listed column is
            ' locked.
            grvwpcrScanUpdate.OptionsBehavior.Editable = True
            grvwpcrScanUpdate.Columns.Item("Select").OptionsColumn.AllowEdit = True
            grvwpcrScanUpdate.Columns.Item("PCRNo").OptionsColumn.AllowEdit = False
            grvwpcrScanUpdate.Columns.Item("LdCode").OptionsColumn.AllowEdit = False
            grvwpcrScanUpdate.Columns.Item("ClientName").OptionsColumn.AllowEdit = False
            grvwpcrScanUpdate.Columns.Item("RequestType").OptionsColumn.AllowEdit = False
            ' FormNumber and CallStatus exist only in the "0022" query's result, so they are
            ' locked only there.
            If gCompanyinfo(16) = "0022" Then
                grvwpcrScanUpdate.Columns.Item("FormNumber").OptionsColumn.AllowEdit = False
                grvwpcrScanUpdate.Columns.Item("CallStatus").OptionsColumn.AllowEdit = False
            End If
            grvwpcrScanUpdate.Columns.Item("CurrentCommonClientNumber").OptionsColumn.AllowEdit = False
            grvwpcrScanUpdate.Columns.Item("CurrentTransNumber").OptionsColumn.AllowEdit = False
            grvwpcrScanUpdate.Columns.Item("CurrentStatus").OptionsColumn.AllowEdit = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Client and transaction of the row currently being sent; they feed the verified-row check
    ''' query.
    ''' </summary>
    Dim lcClientNo As String = String.Empty
    Dim lcTransNo As String = String.Empty

    ''' <summary>
    ''' BOOL is set True only when a pending call confirmation blocks the save; CmdSave then exits
    ''' without touching the grid. Rows are walked in grid order, and a ticked row is sent only when
    ''' its transaction number differs from the row just before it. For ticked rows with
    ''' transactions 5, 5, 7, two calls are made, for 5 and 7. An unticked 5 followed by a ticked 5
    ''' sends nothing for 5.
    ''' </summary>
    Private Function callProcedure(ByRef BOOL As Boolean)
        Try

            Dim lccmd As String() = Nothing
            Dim lcRemarks As String = String.Empty
            Dim lctrannumber As Integer
            Dim lalSavDer As New ArrayList
            lcClientNo = ""
            lcTransNo = ""
            lctrannumber = 0
            LnRetval = ""
            ' Case-insensitive match on the lookup text. Any ticked "Call Pending" row stops the
            ' whole save before any procedure runs, so no row is sent.
            If gCompanyinfo(16) = "0022" Then
                If lestatus.Text = "Update" Then
                    For lcnt = 0 To grvwpcrScanUpdate.RowCount - 1
                        If grvwpcrScanUpdate.GetRowCellValue(lcnt, "Select") = 1 Then
                            If grvwpcrScanUpdate.GetRowCellValue(lcnt, "CallStatus") = "Call Pending" Then
                                XtraMessageBox.Show("Call Confirmation yet not done", lcdisplaymsg)
                                BOOL = True
                                Exit Function
                            End If
                        End If
                    Next lcnt
                End If
            End If
            For lcnt = 0 To grvwpcrScanUpdate.RowCount - 1
                If grvwpcrScanUpdate.GetRowCellValue(lcnt, "Select") = 1 Then
                    ' lctrannumber starts at 0, so the first ticked row is always sent unless its
                    ' transaction number is 0.
                    If lctrannumber <> grvwpcrScanUpdate.GetRowCellValue(lcnt, "CurrentTransNumber") Then
                        ' Each entry is one procedure parameter, packed as name, two one-letter
                        ' flags and a value separated by ¥; oresult carries no value. The status
                        ' sent is the lookup code, e.g. "T". The request type is always 0, and the
                        ' rejection reason is always empty plus one space.
                        With lalSavDer
                            .Add("oresult¥O¥C¥")
                            .Add("icStatus¥I¥C¥" & lestatus.EditValue)
                            .Add("intrannumber¥I¥N¥" & grvwpcrScanUpdate.GetRowCellValue(lcnt, "CurrentTransNumber"))
                            .Add("incommonclientnumber¥I¥N¥" & grvwpcrScanUpdate.GetRowCellValue(lcnt, "CurrentCommonClientNumber"))
                            .Add("icfirmnumber¥I¥C¥" & grvwpcrScanUpdate.GetRowCellValue(lcnt, "CurrentFirmNumber"))
                            .Add("icBranchCode¥I¥C¥" & grvwpcrScanUpdate.GetRowCellValue(lcnt, "CurrentBranchCode"))
                            .Add("inRequestType¥I¥N¥" & Val("0"))
                            .Add("icRejectionReason¥I¥C¥" & lcRemarks & " ")
                        End With
                        Dim Procedure As String = String.Empty
                        lcClientNo = grvwpcrScanUpdate.GetRowCellValue(lcnt, "CurrentCommonClientNumber")
                        lcTransNo = grvwpcrScanUpdate.GetRowCellValue(lcnt, "CurrentTransNumber")
                        ' The procedure is chosen by company: the profile-update package for
                        ' "0022" and the profile-modification package for every other value.
                        If gCompanyinfo(16) = "0022" Then
                            Procedure = "ZENSATRO.PK_PROFILEUPDATE.sp_DirectScanUpdated"
                        Else
                            Procedure = "ZENSATRO.PK_PROFILEMODIFICATION.sp_DirectScanUpdated"
                        End If
                        lccmd = Nothing
                        ' In "T" mode a transaction is sent only if tblclupdaterequest has a
                        ' detail row for it with flag 'V'. Otherwise lccmd stays Nothing and
                        ' LnRetval keeps the previous call's result.
                        If lestatus.EditValue = "T" Then
                            Dim lcQry As Object = "select ntrannumber , ncommonclientnumber from tblclupdaterequest where ntrannumber = " & lcTransNo + " and ncommonclientnumber = " & lcClientNo + "  and cfirmnumber = '" & grvwpcrScanUpdate.GetRowCellValue(lcnt, "CurrentFirmNumber") & "' and cstatusflag = 'V' "
                            Dim DTCLDFORSAME As New DataTable
                            DTCLDFORSAME = GetDataTable(lcQry)
                            If DTCLDFORSAME.Rows.Count > 0 Then
                                LnRetval = LD_ExecProcedure(Procedure, lalSavDer, gcUserId, gcUserPass, gcDataString(0), 1)
                                lccmd = Split(LnRetval, "~")
                            End If
                        Else
                            ' In every other mode each new ticked transaction is sent without a
                            ' pre-check.
                            LnRetval = LD_ExecProcedure(Procedure, lalSavDer, gcUserId, gcUserPass, gcDataString(0), 1)
                            lccmd = Split(LnRetval, "~")
                        End If
                        If lccmd Is Nothing Then
                            ' No call was made for this row.
                        ElseIf LnRetval.Substring(0, 2) = "01" Then
                            XtraMessageBox.Show(lccmd(1), Me.Text)
                            callProcedure = False
                            Exit Function
                        ElseIf LnRetval.Substring(0, 2) <> "99" Then
                            XtraMessageBox.Show(LnRetval, Me.Text)
                            callProcedure = False
                            Exit Function
                        End If
                        ' Clearing is required: without it the next transaction's parameters would
                        ' be appended after this one's. It runs on the skip path too.
                        lalSavDer.Clear()
                    End If
                End If
                ' Updated for every row, ticked or not, so the comparison above always looks at
                ' the row immediately before.
                lctrannumber = grvwpcrScanUpdate.GetRowCellValue(lcnt, "CurrentTransNumber")
            Next lcnt
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Each key is a query label with a space before "Request". The first constructor argument
    ''' matches that label's nreqtype code in the "0022" query; entries 18 and 21 use
    ''' ProfileRequestAdvBrowse. Only codes 1 to 21 have keys, so rows labelled 22, 23 or 40 get no
    ''' object. RequestTable must be a fresh, non-Nothing Hashtable before this runs.
    ''' </summary>
    Private Sub CreateRequestTable()

        RequestTable.Add("Bank Request", New ProfileRequestAdvBrowsenew(1, 3))
        RequestTable.Add("Dp Request", New ProfileRequestAdvBrowsenew(2, 3))
        RequestTable.Add("Address Request", New ProfileRequestAdvBrowsenew(3, 2))
        RequestTable.Add("Contact Request", New ProfileRequestAdvBrowsenew(4, 2))
        RequestTable.Add("Poa Request", New ProfileRequestAdvBrowsenew(5, 4))
        RequestTable.Add("ThirdParty Request", New ProfileRequestAdvBrowsenew(6, 4))
        RequestTable.Add("TradeAcCloseDt Request", New ProfileRequestAdvBrowsenew(7, 4))
        RequestTable.Add("Segment Request", New ProfileRequestAdvBrowsenew(8, 5))
        RequestTable.Add("ACDormant Request", New ProfileRequestAdvBrowsenew(9, 10))
        RequestTable.Add("ExposureScheme Request", New ProfileRequestAdvBrowsenew(10, 3))
        RequestTable.Add("SMS Request", New ProfileRequestAdvBrowsenew(11, 5))
        RequestTable.Add("Nomination Request", New ProfileRequestAdvBrowsenew(12, 1))
        RequestTable.Add("Signature Request", New ProfileRequestAdvBrowsenew(13, 0))
        RequestTable.Add("EContract Request", New ProfileRequestAdvBrowsenew(14, 5))
        RequestTable.Add("Name Request", New ProfileRequestAdvBrowsenew(15, 0))
        RequestTable.Add("OnlineDiet Request", New ProfileRequestAdvBrowsenew(16, 5))
        RequestTable.Add("PAN Request", New ProfileRequestAdvBrowsenew(17, 5))
        RequestTable.Add("DematAcClosure Request", New ProfileRequestAdvBrowse(18, 4))
        RequestTable.Add("IdProof Request", New ProfileRequestAdvBrowsenew(19, 2))
        RequestTable.Add("DPNomination Request", New ProfileRequestAdvBrowsenew(20, 1))
        RequestTable.Add("Authorisation Request", New ProfileRequestAdvBrowse(21, 4))

    End Sub
    ''' <summary>
    ''' Copies the focused row into ReturnData and adds the matching request object under
    ''' RequestCaption. Any exception, including a label with no RequestTable key, goes to
    ''' CatchOperations and leaves ReturnData partly filled.
    ''' </summary>
    Private Sub SelectRecord()
        Try

            Dim RowHandle As Integer = grvwpcrScanUpdate.FocusedRowHandle
            ' No data row is focused, so ReturnData is left as it was, which is Nothing before the
            ' first successful selection.
            If RowHandle < 0 Then
                Return
            End If
            ReturnData = New Hashtable

            ' The grid is bound to a DataTable, so each row object is a DataRowView.
            Dim row As DataRow = TryCast(grvwpcrScanUpdate.GetRow(RowHandle), DataRowView).Row

            Dim idx As Integer = 0

            ' Pairs grid columns with ItemArray by position, so it relies on the Columns
            ' collection following the query's column order. In the "0022" result, FormNumber is
            ' index 0 and PCRNo index 1. Hidden columns are still in the collection, so they keep
            ' the count aligned.
            For Each col As GridColumn In grvwpcrScanUpdate.Columns
                ReturnData.Add(col.FieldName, row.ItemArray(idx))
                idx = idx + 1
            Next

            ' grvCol is only used to check that the grid has at least one column.
            Dim grvCol As GridColumn = (From cols As GridColumn In grvwpcrScanUpdate.Columns Select cols).FirstOrDefault()

            Call CreateRequestTable()

            Dim muRequest As ProfileRequestAdvBrowsenew = Nothing

            If (grvCol Is Nothing = False) Then

                ' "BankRequest" gives the caption "BankRequestType" and the key "Bank Request".
                ' Replace changes every "Request", and each label holds it once.
                RequestCaption = String.Format("{0}Type", ReturnData("RequestType"))
                muRequest = RequestTable(ReturnData("RequestType").ToString.Replace("Request", " Request"))
                ''--Status--
                muRequest.RequestTypeStatus = ReturnData("CurrentStatus")

                ' The object is stored under the caption so the double-click handler can fetch it
                ' with the tuple's second item.
                ReturnData.Add(RequestCaption, muRequest)

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Caption for this form's message boxes, set by Load for "0022" and "0035"; it stays empty for
    ''' any other value.
    ''' </summary>
    Dim lcdisplaymsg As String = String.Empty
    ''' <summary>
    ''' Both dates default to today. The status lookup rows come from DUAL unions chosen by company,
    ''' and the first row becomes the default: U (Received) for "0022", T for "0035".
    ''' </summary>
    Private Sub frmPcrDirectTransfer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ddpFromDate.DateTime = Date.Today
            ddpTodate.DateTime = Date.Today
            Dim lcsql As String
            Dim dt As New DataTable
            If gCompanyinfo(16) = "0022" Then
                lcdisplaymsg = "ZENSATRO - PCR Direct Transfer"
                Me.Text = " PCR Direct Transfer"
                chkPhysicalreject.Visible = True
                lcsql = ""
                ' These U/V/T codes are what cmdRefresh and loaddata test.
                lcsql += " select 'U' as CSTATUSCODE, 'Received' as CSTATUSDESC  from dual union all select 'V' as CSTATUSCODE,'Verify' as CSTATUSDESC from dual"
                lcsql += " union all select 'T' as CSTATUSCODE,'Update' as CSTATUSDESC from dual"
            ElseIf gCompanyinfo(16) = "0035" Then
                Me.Text = " Modified Direct Transfer"
                lcdisplaymsg = "ZENSATRO - Modified Direct Transfer"
                chkPhysicalreject.Visible = False
                lcsql = ""
                lcsql += "select 'T' as CSTATUSCODE,'Update In LD' as CSTATUSDESC from dual Union all select 'V' as CSTATUSCODE,'Verified At H.O.' as CSTATUSDESC from dual"
            End If
            ' The code column is hidden, so the user sees only descriptions, while EditValue holds
            ' the code.
            With lestatus
                .Properties.DataSource = (GetDataTable(lcsql))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATUSCODE", 10, "A/C code"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATUSDESC", 20, "A/C desc"))
                .Properties.Columns(0).Visible = False
                .Properties.ValueMember = "CSTATUSCODE"
                .Properties.DisplayMember = "CSTATUSDESC"
            End With
            ' DataSource is typed as Object, so .rows is late-bound. It picks the first row's
            ' code, so the form opens on a valid status.
            lestatus.EditValue = lestatus.Properties.DataSource.rows(0).Item("CSTATUSCODE").ToString
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The role check runs first, so shortcut saves are also blocked without the right.
    ''' </summary>
    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        If Not Checkrole("MODIFYDIRECTSCANUPDATE", "ScanUpdate Edit") Then
            Exit Sub
        End If
        Dim MsgResposne As String
        Try
            MsgResposne = XtraMessageBox.Show("Do You Want To Save", lcdisplaymsg, MessageBoxButtons.YesNoCancel)
            ' 6 is DialogResult.Yes. MsgResposne holds it as the string "6", which compares with
            ' the number 6. No and Cancel do nothing.
            If MsgResposne = 6 Then
                Dim bool As Boolean = False
                callProcedure(bool)
                If bool = True Then Exit Sub
                ' Unticking select-all writes "0" to every row through its CheckedChanged handler,
                ' but only if the box was ticked. If it was already clear, no event fires and
                ' individually ticked rows stay ticked.
                chkSelectAll.Checked = False
                ' An empty result means nothing was sent: no row was ticked, or in "T" mode no
                ' ticked transaction had a verified detail row.
                If LnRetval <> "" Then
                    ' Substring(3) skips the two-character code and its separator, so "99~Saved"
                    ' shows "Saved". The reload status is fixed per company and does not follow
                    ' the lookup as Refresh does.
                    If LnRetval.Substring(0, 2) = "99" Then
                        Dim lcmsg As String = LnRetval.Substring(3)
                        XtraMessageBox.Show(lcmsg, lcdisplaymsg)
                        If gCompanyinfo(16) = "0022" Then
                            loaddata("S")
                        Else
                            loaddata("V")
                        End If
                        LnRetval = ""
                    End If
                Else
                    XtraMessageBox.Show(" Select checkbox ", lcdisplaymsg)
                End If
            ElseIf MsgResposne = 6 Then

            ElseIf MsgResposne = 2 Then

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' 6 is Yes. The form closes first, then the menu item on frmMenu is re-enabled.
    ''' </summary>
    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Dim MsgResposne As String
        MsgResposne = XtraMessageBox.Show("Do You Want To Exit", lcdisplaymsg, MessageBoxButtons.YesNo)
        If MsgResposne = 6 Then
            Me.Close()
            frmMenu.mnuPcrScanUpdate.Enabled = True
        ElseIf MsgResposne = 7 Then

        End If
    End Sub

    ''' <summary>
    ''' Maps lookup codes to query statuses: U gives "S", V gives "B", T gives "V". The wait form is
    ''' always cleared because loaddata catches its own exceptions.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        WaitForm.Instance("Loading...", Me) = True
        If lestatus.EditValue = "U" Then
            loaddata("S")
        ElseIf lestatus.EditValue = "V" Then
            loaddata("B")
        ElseIf lestatus.EditValue = "T" Then
            loaddata("V")
        End If
        WaitForm.Instance("Loading...", Nothing) = False
    End Sub

    ''' <summary>
    ''' Writes the same "1"/"0" strings the check editor uses, so ticks made here and by mouse
    ''' compare alike in callProcedure.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged
        Try
            If chkSelectAll.Checked = True Then
                For lcnt = 0 To grvwpcrScanUpdate.RowCount - 1
                    grvwpcrScanUpdate.SetRowCellValue(lcnt, "Select", "1")
                Next lcnt
            Else
                For lcnt = 0 To grvwpcrScanUpdate.RowCount - 1
                    grvwpcrScanUpdate.SetRowCellValue(lcnt, "Select", "0")
                Next lcnt
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only for "0022". A fresh RequestTable is required before SelectRecord because
    ''' CreateRequestTable adds with Add. ShowDialog(0) here is this form's own overload, which just
    ''' returns ReturnData and RequestCaption. FrmDalvezoPCR is shown even when no row was selected.
    ''' </summary>
    Private Sub grvwpcrScanUpdate_DoubleClick(sender As Object, e As EventArgs) Handles grvwpcrScanUpdate.DoubleClick
        Try
            If gCompanyinfo(16) = "0022" Then
                RequestTable = New Hashtable
                SelectRecord()
                Dim lcoTuple As Tuple(Of Hashtable, String) = ShowDialog(0)
                FrmDalvezoPCR.MdiParent = frmMenu
                FrmDalvezoPCR.Show()
                If (lcoTuple.Item1 Is Nothing = False) Then
                    ' The grid has no ClientCode column, so this is Nothing, and SearchClientCode then finds the
                    ' request by its firm and transaction number alone (LdCode is the LD code, not the client code).
                    Dim lccode = lcoTuple.Item1("ClientCode")
                    Dim lcfirmnumber = lcoTuple.Item1("CurrentFirmNumber")
                    Dim lcTransNumber = lcoTuple.Item1("CurrentTransNumber")
                    ' Item2 is the caption key, so this fetches the request object whose
                    ' RequestTypeStatus SelectRecord set from CurrentStatus.
                    CurrentAdvRequestTypenew = lcoTuple.Item1(lcoTuple.Item2)
                    FrmDalvezoPCR.SearchClientCode(lccode, False, lcfirmnumber, False, lcTransNumber, CurrentAdvRequestTypenew.RequestTypeStatus, CurrentAdvRequestTypenew, True)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shortcuts go through PerformClick, so the same role check, confirmations and wait form apply
    ''' as with the buttons.
    ''' </summary>
    Private Sub frmPcrDirectTransfer_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control And e.KeyCode = Keys.R Then
            cmdRefresh.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.S Then
            CmdSave.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.X Then
            CmdExit.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Opens no window; it returns the current ReturnData and RequestCaption as a pair, and
    ''' pAnything is not read.
    ''' </summary>
    Public Function ShowDialog(ByVal pAnything As Integer) As Tuple(Of Hashtable, String)
        Return New Tuple(Of Hashtable, String)(ReturnData, RequestCaption)
    End Function
End Class
