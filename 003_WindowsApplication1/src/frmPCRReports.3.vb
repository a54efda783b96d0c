' Builds Oracle SQL text from the form's filter controls, runs it through GetDataTable and binds
' the resulting DataTable to one of two DevExpress grids: an audit trail of status changes for a
' single PCR number, and an MIS summary with one row per transaction group. The MIS query splices
' the EditValue of three lookups straight into its WHERE clause, so fillcombobox must have loaded
' those lookups before the MIS filters can yield values. Exports go to FrmSpreadSheet, or to a CSV
' file through convertgridtocsv when the MIS grid holds more than 60000 rows. The toolbar handler
' picks its action from the clicked item's ImageIndex and the selected tab's caption. Option
' Compare Text makes every string comparison here case-insensitive, including the tab caption
' checks and the empty-string tests.
Option Compare Text

Imports DevExpress.Utils.Menu
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraEditors
Imports System.IO


Partial Public Class frmPCRReports
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the trimmed filter text last shown by grvwMIS_CustomFilterDisplayText; it is
    ''' overwritten on each non-null value.
    ''' </summary>
    Dim str As String

#Region " Selection of Tab Pages "

    ''' <summary>
    ''' Lists every status transition recorded for the PCR number typed or picked into ctxtPCRNo,
    ''' joined to the client code and employee name, and sorted by PCR number and then audit time.
    ''' </summary>
    Private Sub cmdRefreshAuditTrail_Click(sender As Object, e As EventArgs)
        Try
            ' The text is trimmed before the test, so a number made only of spaces is refused the
            ' same way as an empty box, and no query runs.
            If ctxtPCRNo.Text.Trim = "" Then
                XtraMessageBox.Show("Please Select PCR Number", Me.Text)
                ctxtPCRNo.Focus()
                Exit Sub
            End If

            Dim strSQL As String = ""
            Dim objDT As New DataTable

            strSQL = ""
            strSQL = strSQL & " select tblaudit.cpcrrequestno as ""PCRNo"", tblclupdate.cclientcode ""Client Code"","
            strSQL = strSQL & " tblaudit.dmoddate as ""Audit Date"","
            strSQL = strSQL & " tblaudit.cmachineip as ""Audit IP"","
            ' Decode turns each single-letter new status into the label that the status lookups in
            ' fillcombobox use, and any other letter shows as 'UnKnown'. Rows whose old and new
            ' flags match are dropped, so only real status changes appear. The (+) on empcode
            ' keeps audit rows whose user has no employee record, with EmpName left null. Quotes
            ' in the PCR number are doubled, so O'1 becomes 'O''1' inside the literal.
            strSQL = strSQL & " decode(tblaudit.newcstatusflag, 'A',
 			  'Punched',
 			  'R',
 			  'Rejected',
 			  'S',
 			  'Scan Verified',
 			  'D',
 			  'Dispatch',
 			  'U',
 			  'Received',
 			  'V',
 			  'Verified',
              'E',
 			  'Physical Doc Rejected',
 			  'T',
 			  'Updated in LD/DP',
 			  'UnKnown') as ""Status"",
 			  tblaudit.cusername as ""EmpCode"",
 			  tblemployee.empname as ""EmpName""
 	  from tblclupdateaudit tblaudit,
            tblclupdate,  tblemployee@cmmdmlink tblemployee 
            where tblaudit.oldcstatusflag <> tblaudit.newcstatusflag 
            and tblaudit.ntrannumber = tblclupdate.ntrannumber 
            and trim(tblaudit.cusername) = trim(tblemployee.empcode(+))
            and trim(tblclupdate.cpcrrequestno) = '" & ctxtPCRNo.Text.Trim.Replace("'", "''") & "'
            order by ""PCRNo"", ""Audit Date"""

            ' The result replaces the empty DataTable created above, and the grid is bound to
            ' whatever GetDataTable returns.
            objDT = GetDataTable(strSQL)

            grconAuditTrail.DataSource = objDT
            grvwAuditTrail.OptionsView.ShowIndicator = False
            ' BestFitColumns runs after binding and SetGridFeatures, so the column widths are
            ' measured against the rows just loaded.
            SetGridFeatures(grvwAuditTrail)
            grvwAuditTrail.BestFitColumns()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Export is skipped when the grid has no rows, so an empty audit trail never opens the
    ''' spreadsheet form.
    ''' </summary>
    Private Sub cmdExcelAuditTrail_Click(sender As Object, e As EventArgs)
        Try

            If grvwAuditTrail.RowCount > 0 Then
                FrmSpreadSheet.ShowDocument(grvwAuditTrail, Me, True, Nothing, Nothing, False, False, False)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the MIS query, which returns one row per transaction with the latest date of each
    ''' stage, the verifier, rejecter and updater, the account type and every change-request flag,
    ''' narrowed by the optional date, status, PCR, account type and request type filters.
    ''' </summary>
    Private Sub cmdRefreshMIS_Click(sender As Object, e As EventArgs)
        Try
            Dim strSQL As String = ""
            Dim objDT As New DataTable


            ' Dates are validated only when chkDate is unchecked, because a checked box means no
            ' date limit. DateDiff counts whole days, so a From and To on the same day gives 0 and
            ' is refused, while a To one day later gives 1 and passes.
            If Not chkDate.Checked Then
                If DateDiff(DateInterval.Day, ddpFromDate.DateTime, ddpTodate.DateTime) < 1 Then
                    XtraMessageBox.Show("Start Date should be less than End Date", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If


            strSQL = ""
            strSQL = strSQL & " select tblclupdate.ntrannumber ""Trannumber"", "
            strSQL = strSQL & " tblclupdate.cpcrrequestno ""PCRNo"", "
            strSQL = strSQL & " tblclupdate.cclientcode ""ClientCode"", "
            strSQL = strSQL & " tblclmast.cclientname ""ClientName"", "
            strSQL = strSQL & " tblclupdate.cbranchcode ""BranchCode"", "
            ' Account types 2 and 3 take the numeric CDSL DP id converted to text, and every other
            ' type takes the NSDL cdpid text. Both source expressions are repeated in GROUP BY.
            strSQL = strSQL & " decode(tblclmast.naccounttype,
        2,
       to_char(tblcdslcldetails.ndpid),
        3,
       to_char(tblcdslcldetails.ndpid),
       tblnsdlcldetails.cdpid) as ""DPID"", "

            strSQL = strSQL & " tblcldetails.cmobilenumber ""MobileNo"", "
            strSQL = strSQL & " tblcldetails.cemailaddress ""Email"", "
            ' Each stage alias joins every audit row of the transaction that carries that stage's
            ' flag, so MAX keeps only the latest such time. The 'HH:MI:SS am' mask gives a 12-hour
            ' clock with an AM/PM marker.
            strSQL = strSQL & " to_char(max(tblauditPunched.dmoddate),'DD-MM-YYYY HH:MI:SS am') as ""PunchedDate"","
            strSQL = strSQL & " to_char(max(tblauditDispatched.dmoddate),'DD-MM-YYYY HH:MI:SS am') as ""DispatchedDate"","

            strSQL = strSQL & " to_char(max(tblauditVerified.dmoddate),'DD-MM-YYYY HH:MI:SS am') as ""VerifiedDate"","

            ' The user code and name are grouped rather than aggregated, so a transaction verified
            ' by two different users comes back as two rows.
            strSQL = strSQL & " tblauditVerified.cusername as ""VerifiedByCode"", "
            strSQL = strSQL & " tblemployeeVerified.empname as ""VerifiedByName"", "

            ' The rejection reason and date come from tblclupdaterequestaudit, not from
            ' tblclupdateaudit like the other stages. Each distinct reason is a separate group.
            strSQL = strSQL & " tblauditreject.newcrejectionreason as ""RejectionReason"", "
            strSQL = strSQL & " to_char(max(tblauditreject.dmoddate),'DD-MM-YYYY HH:MI:SS am') as ""RejectedDate"","
            strSQL = strSQL & " tblemployeeReject.empname as ""RejectedByName"", "

            strSQL = strSQL & " to_char(max(tblauditUpdated.dmoddate),'DD-MM-YYYY HH:MI:SS am') as ""UpdatedDate"","
            strSQL = strSQL & " tblauditUpdated.cusername as ""UpdatedByCode"", "
            strSQL = strSQL & " tblemployeeUpdated.empname as ""UpdatedByName"", "


            strSQL = strSQL & " tblaccounttype.caccountdesc as ""AccountType"", "

            ' Each change flag is returned as stored. The leRequestType filter below selects rows
            ' where the chosen one of these columns equals 'Y'.
            strSQL = strSQL & " tblclupdate.CBANKFLAG as ""BankChange"", "
            strSQL = strSQL & " tblclupdate.CDPFLAG as ""DpChange"", "
            strSQL = strSQL & " tblclupdate.CADDRESSFLAG as ""AddressChange"", "
            strSQL = strSQL & " tblclupdate.CCONTACTFLAG as ""ContactChange"", "
            strSQL = strSQL & " tblclupdate.CPOAFLAG as ""PoaChange"", "
            strSQL = strSQL & " tblclupdate.CTHIRDPARTYFLAG as ""ThirdPartyChange"", "
            strSQL = strSQL & " tblclupdate.CTRADEACCLOSUREFLAG as ""TradeAccChange"", "
            strSQL = strSQL & " tblclupdate.CDEMATACCLOSUREFLAG as ""DematAccChange"", "
            strSQL = strSQL & " tblclupdate.CSEGMENTFLAG as ""SegmantChange"", "
            strSQL = strSQL & " tblclupdate.CDORMANTFLAG as ""DormantChange"", "
            strSQL = strSQL & " tblclupdate.CEXPOSURESCHEMEFLAG as ""ExposureSchemeChange"", "
            strSQL = strSQL & " tblclupdate.CSMSFLAG as ""SmsChange"", "
            strSQL = strSQL & " tblclupdate.CNOMINATIONFLAG as ""NominationChange"", "
            strSQL = strSQL & " tblclupdate.CSIGNATUREFLAG as ""SignatureChange"", "
            strSQL = strSQL & " tblclupdate.CPANFLAG as ""PanChange"", "
            strSQL = strSQL & " tblclupdate.CECONTRACTFLAG as ""EconTractChange"", "
            strSQL = strSQL & " tblclupdate.CNAMECHANGEFLAG as ""NameChange"", "
            strSQL = strSQL & " tblclupdate.CONLINEDIETFLAG as ""OnlineDietChange"", "
            strSQL = strSQL & " tblclupdate.CIDPROOFFLAG as ""IdProofChange"", "
            strSQL = strSQL & " tblclupdate.CDPNOMINATIONFLAG as ""DpNominationChange"", "
            strSQL = strSQL & " tblclupdate.cauthorisationchangeflag as ""AuthorisationChange"" "
            strSQL = strSQL & " from tblclupdate, "
            strSQL = strSQL & " tblclmast, "
            strSQL = strSQL & " tblcldetails, "
            strSQL = strSQL & " tblcdslcldetails, "
            strSQL = strSQL & " tblnsdlcldetails, "
            ' This unaliased audit copy exists only for the date-range filter. A transaction
            ' qualifies when any of its audit rows falls in the range.
            strSQL = strSQL & " tblclupdateaudit, "
            strSQL = strSQL & " tblclupdateaudit tblauditPunched, "
            strSQL = strSQL & " tblclupdateaudit tblauditDispatched, "
            strSQL = strSQL & " tblclupdateaudit tblauditVerified, "
            strSQL = strSQL & " tblclupdaterequestaudit tblauditreject, "
            strSQL = strSQL & " tblclupdateaudit tblauditUpdated, "

            strSQL = strSQL & " tblaccounttype, "
            strSQL = strSQL & " tblemployee@cmmdmlink tblemployeeVerified, "
            strSQL = strSQL & " tblemployee@cmmdmlink tblemployeeReject, "
            strSQL = strSQL & " tblemployee@cmmdmlink tblemployeeUpdated"
            strSQL = strSQL & " where tblclupdate.ncommonclientnumber = tblclmast.ncommonclientnumber "
            strSQL = strSQL & " and tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber "

            ' The (+) outer joins keep clients that have no CDSL or NSDL detail row, leaving the
            ' DPID null for them.
            strSQL = strSQL & " and tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+)"
            strSQL = strSQL & " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)"

            ' When the date filter is on, the plain comparisons on this copy's dmoddate require a
            ' matching row. Transactions with no audit rows then drop out.
            strSQL = strSQL & " and tblclupdate.ntrannumber =tblclupdateaudit.ntrannumber(+)"
            strSQL = strSQL & " and tblclupdate.ntrannumber =tblauditPunched.ntrannumber(+)"
            strSQL = strSQL & " and tblclupdate.ntrannumber = tblauditDispatched.ntrannumber(+)"
            strSQL = strSQL & " and tblclupdate.ntrannumber = tblauditVerified.ntrannumber(+)"
            strSQL = strSQL & " and tblclupdate.ntrannumber = tblauditreject.ntrannumber(+)"
            strSQL = strSQL & " and tblclupdate.ntrannumber = tblauditUpdated.ntrannumber(+)"

            strSQL = strSQL & " and trim(tblauditVerified.cusername) = trim(tblemployeeVerified.empcode(+)) "
            strSQL = strSQL & "  and trim(tblauditreject.cusername) = trim(tblemployeeReject.empcode(+)) "
            strSQL = strSQL & " and trim(tblauditUpdated.cusername) = trim(tblemployeeUpdated.empcode(+)) "


            strSQL = strSQL & " and tblclmast.naccounttype = tblaccounttype.naccounttype "
            ' Putting (+) on the constant predicates keeps the joins outer: each alias matches
            ' only rows with its own new flag, and a transaction that never reached a stage still
            ' appears with that column null.
            strSQL = strSQL & " and tblauditPunched.newcstatusflag(+) = 'A' "
            strSQL = strSQL & " and tblauditDispatched.newcstatusflag(+) = 'D' "
            strSQL = strSQL & " and tblauditVerified.newcstatusflag(+) = 'V' "
            strSQL = strSQL & " and tblauditreject.newcstatusflag(+) = 'R' "
            strSQL = strSQL & " and tblauditUpdated.newcstatusflag(+) = 'T' "

            If chkDate.Checked = False Then
                ' Both bounds become midnight of the chosen day. A row changed at 15:00 on the To
                ' day is therefore later than the upper bound and is excluded.
                strSQL = strSQL & "  And tblclupdateaudit.dmoddate >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                strSQL = strSQL & "  And tblclupdateaudit.dmoddate <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
            End If

            ' The placeholder entry displays a single space, which trims to empty. Choosing it
            ' therefore adds no status condition.
            If lestatus.Text.Trim <> "" Then
                strSQL = strSQL & "  And tblclupdate.cstatusflag ='" & lestatus.EditValue & "'"
            End If

            ' Only one code is excluded, because the lookup returns a single EditValue that is
            ' placed inside the NOT IN list.
            If leNotStatus.Text.Trim <> "" Then
                strSQL = strSQL & "  And tblclupdate.cstatusflag not in ('" & leNotStatus.EditValue & "')"
            End If

            If ctxtPCRNoMIS.Text.Trim <> "" Then
                strSQL = strSQL & " and trim(tblclupdate.cpcrrequestno) = '" & ctxtPCRNoMIS.Text.Trim.Replace("'", "''") & "'"
            End If

            ' The account type value is appended without quotes and compared with the trimmed
            ' column. The 0 placeholder never reaches here, because its text trims to empty.
            If leAccountType.Text.Trim <> "" Then
                strSQL = strSQL & " and trim(tblclmast.naccounttype) = " & leAccountType.EditValue & ""
            End If

            ' EditValue is a tblclupdate column name taken from the request lookup, so choosing
            ' Bank Request yields the condition CBANKFLAG = 'Y'.
            If leRequestType.Text.Trim <> "" Then
                Dim kk As Object = leRequestType.EditValue
                strSQL = strSQL & " and  " & kk & " = 'Y' "
            End If

            ' GROUP BY must list every non-aggregated expression in the SELECT, including the
            ' to_char and cdpid parts of the DPID decode. Any column added to the SELECT list has
            ' to be added here as well, or Oracle rejects the query.
            strSQL = strSQL & " group by tblclupdate.ntrannumber, "
            strSQL = strSQL & " tblclupdate.cpcrrequestno, "
            strSQL = strSQL & " tblclupdate.cclientcode, "
            strSQL = strSQL & " tblclmast.cclientname, "
            strSQL = strSQL & " tblclupdate.cbranchcode, "
            strSQL = strSQL & " tblclmast.naccounttype, "

            strSQL = strSQL & " to_char(tblcdslcldetails.ndpid), "
            strSQL = strSQL & " tblnsdlcldetails.cdpid, "
            strSQL = strSQL & " tblcldetails.cmobilenumber, "
            strSQL = strSQL & " tblcldetails.cemailaddress, "

            strSQL = strSQL & " tblauditVerified.cusername, "
            strSQL = strSQL & " tblauditreject.newcrejectionreason, "
            strSQL = strSQL & " tblauditUpdated.cusername, "

            strSQL = strSQL & " tblaccounttype.caccountdesc, "
            strSQL = strSQL & " tblemployeeVerified.empname, "
            strSQL = strSQL & " tblemployeereject.empname, "

            strSQL = strSQL & " tblemployeeupdated.empname, "


            strSQL = strSQL & " tblclupdate.CSTATUSFLAG, "
            strSQL = strSQL & " tblclupdate.CBANKFLAG, "
            strSQL = strSQL & " tblclupdate.CDPFLAG, "
            strSQL = strSQL & " tblclupdate.CADDRESSFLAG, "
            strSQL = strSQL & " tblclupdate.CCONTACTFLAG, "
            strSQL = strSQL & " tblclupdate.CPOAFLAG, "
            strSQL = strSQL & " tblclupdate.CTHIRDPARTYFLAG, "
            strSQL = strSQL & " tblclupdate.CTRADEACCLOSUREFLAG, "
            strSQL = strSQL & " tblclupdate.CDEMATACCLOSUREFLAG, "
            strSQL = strSQL & " tblclupdate.CSEGMENTFLAG, "
            strSQL = strSQL & " tblclupdate.CDORMANTFLAG, "
            strSQL = strSQL & " tblclupdate.CEXPOSURESCHEMEFLAG, "
            strSQL = strSQL & " tblclupdate.CSMSFLAG, "
            strSQL = strSQL & " tblclupdate.CNOMINATIONFLAG, "
            strSQL = strSQL & " tblclupdate.CSIGNATUREFLAG, "
            strSQL = strSQL & " tblclupdate.CPANFLAG, "
            strSQL = strSQL & " tblclupdate.CECONTRACTFLAG, "
            strSQL = strSQL & " tblclupdate.CNAMECHANGEFLAG, "
            strSQL = strSQL & " tblclupdate.CONLINEDIETFLAG, "
            strSQL = strSQL & " tblclupdate.CIDPROOFFLAG, "
            strSQL = strSQL & " tblclupdate.CDPNOMINATIONFLAG, "
            strSQL = strSQL & " tblclupdate.cauthorisationchangeflag "

            strSQL = strSQL & " order by tblclupdate.ntrannumber"

            objDT = GetDataTable(strSQL)

            grConMIS.DataSource = objDT
            grvwMIS.OptionsView.ShowIndicator = False
            SetGridFeatures(grvwMIS)

            ' CellSelect lets users pick blocks of cells rather than whole rows. This matters
            ' because Shown turns off column headers when copying to the clipboard.
            grvwMIS.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            grvwMIS.BestFitColumns()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Loads the account type, status, exclude-status and request type lookups, each from a UNION
    ''' ALL whose first row is a blank placeholder. Hiding column 0 shows only the description while
    ''' ValueMember still returns the code. Every call appends two more columns to each lookup.
    ''' </summary>
    Private Sub fillcombobox()
        Try
            Dim strSQL As String
            Dim leAccountType1 As New DataTable
            strSQL = ""

            ' The placeholder row uses code 0 and a one-space description, so the MIS refresh
            ' treats it as no filter.
            strSQL = strSQL & " Select 0 as NACCOUNTTYPE,"
            strSQL = strSQL & " ' ' as CACCOUNTDESC "
            strSQL = strSQL & " from dual "

            strSQL = strSQL & " Union all Select tblaccounttype.NACCOUNTTYPE,"
            strSQL = strSQL & " tblaccounttype.CACCOUNTDESC "
            strSQL = strSQL & " from tblaccounttype tblaccounttype "

            With leAccountType
                .Properties.DataSource = GetDataTable(strSQL)
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NACCOUNTTYPE", 10, "A/c Type"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTDESC", 20, "A/c Desc"))
                .Properties.Columns(0).Visible = False
                .Properties.ValueMember = "NACCOUNTTYPE"
                .Properties.DisplayMember = "CACCOUNTDESC"
            End With

            leAccountType1 = Nothing
            strSQL = ""
            ' The status codes and labels match the decode in the audit trail query. Code 'N' is
            ' the blank placeholder.
            strSQL = strSQL & " select 'N' as CSTATUSCODE,' ' as CSTATUSDESC from dual"
            strSQL = strSQL & " union all select 'A' as CSTATUSCODE,'Punched' as CSTATUSDESC from dual"
            strSQL = strSQL & " union all select 'R' as CSTATUSCODE,'Rejected' as CSTATUSDESC from dual"
            strSQL = strSQL & " union all select 'S' as CSTATUSCODE,'Scan Verified' as CSTATUSDESC from dual"
            strSQL = strSQL & " union all select 'D' as CSTATUSCODE,'Dispatch' as CSTATUSDESC from dual"
            strSQL = strSQL & " union all select 'U' as CSTATUSCODE,'Received' as CSTATUSDESC from dual"
            strSQL = strSQL & " union all select 'V' as CSTATUSCODE,'Verified' as CSTATUSDESC from dual"
            strSQL = strSQL & " union all select 'E' as CSTATUSCODE,'Physical Doc Rejected' as CSTATUSDESC from dual"
            strSQL = strSQL & " union all select 'T' as CSTATUSCODE,'Updated in LD/DP' as CSTATUSDESC from dual"

            With lestatus
                .Properties.DataSource = GetDataTable(strSQL)
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATUSCODE", 10, "A/c Code"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATUSDESC", 20, "A/c Desc"))
                .Properties.Columns(0).Visible = False
                .Properties.ValueMember = "CSTATUSCODE"
                .Properties.DisplayMember = "CSTATUSDESC"
            End With

            ' The exclude-status lookup runs the same status query again for its own data source.
            ' It lists the same codes as lestatus.
            With leNotStatus
                .Properties.DataSource = GetDataTable(strSQL)
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATUSCODE", 20, "A/c Code"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATUSDESC", 10, "A/c Desc"))
                .Properties.Columns(0).Visible = False
                .Properties.ValueMember = "CSTATUSCODE"
                .Properties.DisplayMember = "CSTATUSDESC"
            End With


            strSQL = ""
            ' The value of each row is a literal tblclupdate column name, which
            ' cmdRefreshMIS_Click inserts as a column in its WHERE clause. Every name here must
            ' therefore exist as a flag column of tblclupdate.
            strSQL = "	Select ' ' as ""requesrDescription"" , ' '   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Bank Request" & "' as ""requesrDescription"" , '" & "CBANKFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Dp Request" & "' as ""requesrDescription"" , '" & "CDPFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Address Request" & "' as ""requesrDescription"" , '" & "CADDRESSFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Contact Request" & "' as ""requesrDescription"" , '" & " CCONTACTFLAG" & "'  as ""requestColumnname"" from dual union all" &
        "		Select '" & "Poa Request" & "' as ""requesrDescription"" , '" & "CPOAFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "ThirdParty Request" & "' as ""requesrDescription"" , '" & "CTHIRDPARTYFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Trade AC Closure Request" & "' as ""requesrDescription"" , '" & "CTRADEACCLOSUREFLAG" & "'  as ""requestColumnname"" from dual union all" &
        "		Select '" & "Demat AC Closure Request" & "' as ""requesrDescription"" , '" & "CDEMATACCLOSUREFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Segment Request" & "' as ""requesrDescription"" , '" & "CSEGMENTFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Dormant Ac Activate Request" & "' as ""requesrDescription"" , '" & "CDORMANTFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Exposure Request" & "' as ""requesrDescription"" , '" & "CEXPOSURESCHEMEFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Sms Request" & "' as ""requesrDescription"" , '" & "CSMSFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Nominee Request" & "' as ""requesrDescription"" , '" & "CNOMINATIONFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Signature Request" & "' as ""requesrDescription"" , '" & "CSIGNATUREFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Pan Request" & "' as ""requesrDescription"" , '" & "CPANFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "E-Contract Request" & "' as ""requesrDescription"" , '" & "CECONTRACTFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Name Request" & "' as ""requesrDescription"" , '" & "CNAMECHANGEFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Online Diet Request" & "' as ""requesrDescription"" , '" & "CONLINEDIETFLAG" & "'   as ""requestColumnname"" from dual union all" &
        "		Select '" & "Id Proof Request" & "' as ""requesrDescription"" , '" & "CIDPROOFFLAG" & "'  as ""requestColumnname"" from dual union all" &
        "		Select '" & "DP Nominee Request" & "' as ""requesrDescription"" , '" & "CDPNOMINATIONFLAG" & "'   as ""requestColumnname"" from dual union all " &
        "   Select '" & "Running A/c Authorization Request" & "' as ""requesrDescription"" , '" & "CAUTHORISATIONCHANGEFLAG" & "'   as ""requestColumnname"" from dual "


            With leRequestType
                .Properties.DataSource = GetDataTable(strSQL)
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("requestColumnname", 20, "Request Code"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("requesrDescription", 30, "Request Desc"))
                .Properties.Columns(0).Visible = False
                .Properties.ValueMember = "requestColumnname"
                .Properties.DisplayMember = "requesrDescription"
            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the path chosen in the save dialog, or an empty string when the user cancels.
    ''' </summary>
    Private Function ShowSaveFileDialog(title As String) As String
        Dim savefile As New SaveFileDialog()
        savefile.Filter = "*.csv|"
        savefile.FileName = "*.csv"

        If savefile.ShowDialog() = DialogResult.OK Then
            Return savefile.FileName
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Grids with more than 60000 rows are written to a CSV file through convertgridtocsv with "~".
    ''' Smaller grids send the bound DataTable to the spreadsheet form.
    ''' </summary>
    Private Sub cmdExcelMIS_Click(sender As Object, e As EventArgs)
        Try
            Dim objTempDT As New DataTable
            objTempDT = grConMIS.DataSource

            If grvwMIS.RowCount > 60000 Then
                Dim saveFileName = ""
                saveFileName = ShowSaveFileDialog("MIS REPORT")
                convertgridtocsv(grvwMIS, saveFileName, "~")
            Else
                FrmSpreadSheet.ShowDocument(objTempDT, Me, True, Nothing, Nothing, False, True, False)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


#Region "Searching pcr request"
    ''' <summary>
    ''' F2 opens the shared search form over all PCR requests with their client and branch. The
    ''' first field of the ¥-separated return string is the PCR number, because cpcrrequestno is the
    ''' first column selected. A blank ResultList means nothing was chosen and leaves the box
    ''' unchanged. The Using block disposes the search form on both paths.
    ''' </summary>
    Private Sub ctxtPCRNo_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F2 Then
            Using objCommonSearch As New frmCommonSearch
            Dim strSQL As String = ""
            Dim aryFields() As String
            strSQL = ""
            strSQL = strSQL & " select tblclupdate.cpcrrequestno , tblclupdate.cclientcode , tblclmast.cclientname ,tblclupdate.cbranchcode "
            strSQL = strSQL & " from  tblclmast tblclmast , tblclupdate tblclupdate "
            strSQL = strSQL & " where tblclmast.ncommonclientnumber = tblclupdate.ncommonclientnumber "
            With objCommonSearch
                pHelpon = ""
                .pcSearchFormCap = "Find : PCR Request No List"
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = "PCR Request No§tblclupdate.cpcrrequestno"
                .SearchSQL = strSQL
                .ctxtSreachText.Text.ToUpper()
                .OrderBy = " Order by tblclmast.cclientcode "
                .ShowDialog()
                If .ResultList.Trim = "" Then
                    Exit Sub
                End If
                aryFields = Split(objCommonSearch.pcSearchRetString, "¥")

                ctxtPCRNo.Text = aryFields(0).ToString.Trim
            End With
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Same F2 search as ctxtPCRNo_KeyDown, but the chosen PCR number fills the MIS filter box that
    ''' cmdRefreshMIS_Click reads.
    ''' </summary>
    Private Sub ctxtPCRNoMIS_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F2 Then
            Using objCommonSearch As New frmCommonSearch
            Dim strSQL As String = ""
            Dim aryFields() As String
            strSQL = ""
            strSQL = strSQL & " select tblclupdate.cpcrrequestno , tblclupdate.cclientcode , tblclmast.cclientname ,tblclupdate.cbranchcode "
            strSQL = strSQL & " from  tblclmast tblclmast , tblclupdate tblclupdate "
            strSQL = strSQL & " where tblclmast.ncommonclientnumber = tblclupdate.ncommonclientnumber "
            With objCommonSearch
                pHelpon = ""
                .pcSearchFormCap = "Find : PCR Request No List"
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = "PCR Request No§tblclupdate.cpcrrequestno"
                .SearchSQL = strSQL
                .ctxtSreachText.Text.ToUpper()
                .OrderBy = " Order by tblclmast.cclientcode "
                .ShowDialog()
                If .ResultList.Trim = "" Then
                    Exit Sub
                End If
                aryFields = Split(objCommonSearch.pcSearchRetString, "¥")

                ctxtPCRNoMIS.Text = aryFields(0).ToString.Trim
            End With
            End Using

        End If
    End Sub
#End Region

    ''' <summary>
    ''' A checked box disables both pickers, matching cmdRefreshMIS_Click, which then skips date
    ''' validation and the date range.
    ''' </summary>
    Private Sub chkDate_CheckedChanged(sender As Object, e As EventArgs)
        If chkDate.Checked = True Then
            ddpFromDate.Enabled = False
            ddpTodate.Enabled = False
        Else
            ddpFromDate.Enabled = True
            ddpTodate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks by ImageIndex: 0 refreshes and 2 exports the current tab, 3 asks
    ''' before closing, and 4 and 5 call frmColour and frmGrid. Tabs are recognised by caption, so
    ''' renaming a tab page makes index 0 and 2 do nothing on it.
    ''' </summary>
    Private Sub BarManagerRptAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Select Case e.Item.ImageIndex
            Case 0
                If tabmain.SelectedTabPage.Text = "Audit Trail" Then
                    frmRefreshAudit()
                ElseIf tabmain.SelectedTabPage.Text = "MIS Report" Then
                    frmRefreshMis()
                End If
            Case 2
                If tabmain.SelectedTabPage.Text = "Audit Trail" Then
                    If grvwAuditTrail.RowCount > 0 Then
                        FrmSpreadSheet.ShowDocument(grvwAuditTrail, Me, True, Nothing, Nothing, False, False, False)
                    End If
                ElseIf tabmain.SelectedTabPage.Text = "MIS Report" Then


                    ' A cancelled save dialog returns an empty string and ends the export before
                    ' any file is written. The confirmation message appears only after
                    ' convertgridtocsv returns.
                    If grvwMIS.RowCount > 60000 Then
                        Dim saveFileName = ""
                        saveFileName = ShowSaveFileDialog("MIS REPORT")
                        If saveFileName = "" Then Exit Sub
                        convertgridtocsv(grvwMIS, saveFileName, "~")
                        XtraMessageBox.Show(Me, "File Save Sucessfully ", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Else
                        ' Passes the grid view itself, so the export follows the view rather than
                        ' the raw DataTable that cmdExcelMIS_Click passes.
                        FrmSpreadSheet.ShowDocument(grvwMIS, Me, True, Nothing, Nothing, False, False, False)
                    End If

                End If
            Case 3
                If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Me.Close()
                End If

            Case 4

                frmColour()

            Case 5

                frmGrid()

        End Select

    End Sub

    Private Sub grvwMIS_CustomFilterDialog(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomFilterDialogEventArgs)
    End Sub

    ''' <summary>
    ''' Supplies the text for the MIS grid's filter panel: "No Filter" when there is no criterion,
    ''' otherwise the value's own string. Setting Handled makes the grid show this text instead of
    ''' its default.
    ''' </summary>
    Private Sub grvwMIS_CustomFilterDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.ConvertEditValueEventArgs)
        If e.Value Is Nothing Then
            e.Value = "No Filter"
        Else
            e.Value = e.Value.ToString()
            ' Keeps the trimmed filter text in the form-level str field and sets filtervalue to
            ' True whenever a value is present.
            str = e.Value.ToString().Trim()
            If str Is Nothing Then
                filtervalue = False
            End If
            filtervalue = True
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Only reads e.Handled into a local and never sets it, so the grid keeps its own row
    ''' filtering.
    ''' </summary>
    Private Sub grvwMIS_CustomRowFilter(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs)
        Dim re As String = ""
        re = e.Handled.ToString()
    End Sub

    Private Sub grconAuditTrail_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Copying cells from the MIS grid leaves out the column headers, so only the selected values
    ''' reach the clipboard.
    ''' </summary>
    Private Sub frmPCRReports_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        grvwMIS.OptionsBehavior.CopyToClipboardWithColumnHeaders = False
    End Sub

End Class
