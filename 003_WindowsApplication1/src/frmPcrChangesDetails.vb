' Shows the pending changes for one client update request in four tabbed grids: field changes,
' bank accounts, DP accounts and segments. Load picks the client number and transaction number
' from FrmDalvezoPCR when gCompanyinfo(16) equals "0022", and from frmClmastModification
' otherwise. It then builds four SQL strings in turn, runs each through GetDataTable and binds the
' result to its grid. Every tab starts hidden and is shown only when its query returns at least
' one row. Option Compare Text makes every string comparison with = in this file text-based rather
' than binary.
Option Compare Text

Public Class frmPcrChangesDetails

    ''' <summary>
    ''' Shared SQL buffer for all four queries; each block resets it to "" and appends, so every
    ''' query fully replaces the one before it.
    ''' </summary>
    Dim lcSql As String = String.Empty

    ''' <summary>
    ''' Holds the field-change result; the empty table created here is replaced by whatever
    ''' GetDataTable returns in Load.
    ''' </summary>
    Dim dtData As DataTable = New DataTable
    Dim dtImagePath As DataTable = New DataTable
    Dim lncount As Integer = 0


    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Runs the four query blocks in a fixed order: field changes, bank, DP, segment. Each block
    ''' reads the same two numbers from the chosen source form.
    ''' </summary>
    Private Sub frmPcrChangesDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Hiding all four pages first means any page whose query returns Nothing or no rows stays
        ' hidden for the life of the form.
        tbpagPCRChanges.PageVisible = False
        tbpagBank.PageVisible = False
        tbpagDPdetails.PageVisible = False
        tbpagSegment.PageVisible = False
        ' Clearing the binding here leaves the field-change grid empty if its query later yields
        ' no rows, because that grid is only bound inside the row check.
        grconpcrchangesdt.DataSource = Nothing

        ' The "0022" test is repeated before every query, so all four queries take their numbers
        ' from the same form.
        If gCompanyinfo(16) = "0022" Then

            lcSql = ""
            lcSql = lcSql & "              select CREQUESTTYPE as ""Request Type"" ,CFIELDNAME as ""Field Name"",COLDVALUE ""Old Value"" ,CNEWVALUE as ""New Value"" from tblpcrchangedetails  a  "
            lcSql = lcSql & "                      where  a.ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber
            lcSql = lcSql & "                      and a.ntrannumber = " & FrmDalvezoPCR.CurrentTransNumber
            ' The subquery limits rows to the latest entry batch for this client and transaction;
            ' with entry counts 1, 2 and 3 on record, only the rows with count 3 are shown. With
            ' no rows, MAX gives null and the outer query returns nothing.
            lcSql = lcSql & "                      AND A.NENTRYCOUNT = (SELECT MAX(NENTRYCOUNT) FROM tblpcrchangedetails WHERE  ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber
            lcSql = lcSql & "                      and ntrannumber = " & FrmDalvezoPCR.CurrentTransNumber & ")"
        Else
            ' Each of the four else branches sets the same caption and brings the form to the
            ' front again, so the end result is the same as doing it once.
            Me.Text = " Stock Holding Changes Details "
            Me.BringToFront()
            lcSql = ""
            lcSql = lcSql & "              select CREQUESTTYPE as ""Request Type"" ,CFIELDNAME as ""Field Name"",COLDVALUE ""Old Value"" ,CNEWVALUE as ""New Value"" from tblpcrchangedetails  a  "
            lcSql = lcSql & "                      where  a.ncommonclientnumber = " & frmClmastModification.CurrentCommonClientNumber
            lcSql = lcSql & "                      and a.ntrannumber = " & frmClmastModification.CurrentTransNumber
            lcSql = lcSql & "                      AND A.NENTRYCOUNT = (SELECT MAX(NENTRYCOUNT) FROM tblpcrchangedetails WHERE  ncommonclientnumber = " & frmClmastModification.CurrentCommonClientNumber
            lcSql = lcSql & "                      and ntrannumber = " & frmClmastModification.CurrentTransNumber & ")"
        End If
        dtData = GetDataTable(lcSql)



        ' Both a Nothing result and a zero-row result skip binding and keep the tab hidden.
        If Not dtData Is Nothing Then
            If dtData.Rows.Count > 0 Then
                grconpcrchangesdt.DataSource = dtData
                tbpagPCRChanges.PageVisible = True

            End If
        End If

        If gCompanyinfo(16) = "0022" Then
            lcSql = ""
            lcSql = lcSql & " select   tblclbankupdated.cbankname as ""BankName"","
            lcSql = lcSql & " tblclbankupdated.cbankaccountnumber as ""A/cNo"","
            ' Account type 1 shows as 'Saving ' with a trailing space, 2 as 'Current', and any
            ' other value, null included, as 'Others'.
            lcSql = lcSql & " decode(tblclbankupdated.nbankaccounttype, 1, 'Saving ', 2,'Current', 'Others') as ""A/cType"","
            lcSql = lcSql & " tblclbankupdated.cbankmicrcode as ""MICRCode"","
            ' A default flag of '1' shows as 'Y'; any other value, null included, shows as 'N'.
            lcSql = lcSql & " tblclbankupdated.cifsccode as ""IFSCCode"",decode(tblclbankupdated.cdefaultflag,'1','Y','N') as ""DefaultFlag"","
            lcSql = lcSql & " tblclbankupdated.cdefaultmode as ""PaymentMode"" "
            lcSql = lcSql & " from tblclupdaterequest,tblclbankupdated"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = tblclbankupdated.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber = tblclbankupdated.ncommonclientnumber"
            ' Only bank rows marked 'Y' or 'M' are listed.
            lcSql = lcSql & " and tblclbankupdated.cnewrec in ('Y', 'M')"
            ' Request type 1 selects bank rows; the DP query uses 2 and the segment query 8, all
            ' against the same request table.
            lcSql = lcSql & " and tblclupdaterequest.nreqtype = 1"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber
            lcSql = lcSql & " and tblclupdaterequest.ntrannumber = " & FrmDalvezoPCR.CurrentTransNumber
        Else
            Me.Text = " Stock Holding Changes Details "
            Me.BringToFront()
            lcSql = ""
            lcSql = lcSql & " select   tblclbankupdated.cbankname as ""BankName"","
            lcSql = lcSql & " tblclbankupdated.cbankaccountnumber as ""A/cNo"","
            lcSql = lcSql & " decode(tblclbankupdated.nbankaccounttype, 1, 'Saving ', 2,'Current', 'Others') as ""A/cType"","
            lcSql = lcSql & " tblclbankupdated.cbankmicrcode as ""MICRCode"","
            lcSql = lcSql & " tblclbankupdated.cifsccode as ""IFSCCode"",decode(tblclbankupdated.cdefaultflag,'1','Y','N') as ""DefaultFlag"","
            lcSql = lcSql & " tblclbankupdated.cdefaultmode as ""PaymentMode"" "
            lcSql = lcSql & " from tblclupdaterequest,tblclbankupdated"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = tblclbankupdated.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber = tblclbankupdated.ncommonclientnumber"
            lcSql = lcSql & " and tblclbankupdated.cnewrec in ('Y', 'M')"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype = 1"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber = " & frmClmastModification.CurrentCommonClientNumber
            lcSql = lcSql & " and tblclupdaterequest.ntrannumber = " & frmClmastModification.CurrentTransNumber

        End If

        Dim dtBankData As DataTable
        dtBankData = New DataTable
        dtBankData = GetDataTable(lcSql)
        ' The grid is bound before the row check, so it receives the table even when it has no
        ' rows; only the tab's visibility depends on the row count.
        GrconBankdetails.DataSource = dtBankData
        If Not dtBankData Is Nothing Then
            If dtBankData.Rows.Count > 0 Then
                GrconBankdetails.DataSource = dtBankData
                tbpagBank.PageVisible = True

            End If
        End If


        If gCompanyinfo(16) = "0022" Then
            lcSql = ""
            lcSql = lcSql & " select tblcldpupdated.cdpid as ""DP ID"","
            lcSql = lcSql & " tblcldpupdated.cdpcode as ""DP Code"","
            ' Unlike the bank query, the DP flags are returned as stored, with no decode.
            lcSql = lcSql & " tblcldpupdated.cdefaultflag as ""Default Flag"","
            lcSql = lcSql & " tblcldpupdated.cpoagiven as ""POA Flag"","
            lcSql = lcSql & " tblcldpupdated.cdprecoveryflag as ""DP recovery Flag"","
            ' The recovery date is rendered as day/month/four-digit year text, so the grid sorts
            ' this column as a string, not a date.
            lcSql = lcSql & " to_char(tblcldpupdated.ddprecoverydate, 'dd/MM/YYYY') as ""DP Recovery Dt"""
            lcSql = lcSql & " from tblclupdaterequest,tblcldpupdated"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = tblcldpupdated.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber = tblcldpupdated.ncommonclientnumber"
            lcSql = lcSql & " and tblcldpupdated.cnewrec in ('Y', 'M')"
            ' Request type 2 selects DP rows, with the same 'Y' or 'M' filter as the bank query.
            lcSql = lcSql & " and tblclupdaterequest.nreqtype = 2"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber
            lcSql = lcSql & " and tblclupdaterequest.ntrannumber = " & FrmDalvezoPCR.CurrentTransNumber
        Else
            Me.Text = " Stock Holding Changes Details "
            Me.BringToFront()
            lcSql = ""
            lcSql = lcSql & " select tblcldpupdated.cdpid as ""DP ID"","
            lcSql = lcSql & " tblcldpupdated.cdpcode as ""DP Code"","
            lcSql = lcSql & " tblcldpupdated.cdefaultflag as ""Default Flag"","
            lcSql = lcSql & " tblcldpupdated.cpoagiven as ""POA Flag"","
            lcSql = lcSql & " tblcldpupdated.cdprecoveryflag as ""DP recovery Flag"","
            lcSql = lcSql & " to_char(tblcldpupdated.ddprecoverydate, 'dd/MM/YYYY') as ""DP Recovery Dt"""
            lcSql = lcSql & " from tblclupdaterequest,tblcldpupdated"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = tblcldpupdated.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber = tblcldpupdated.ncommonclientnumber"
            lcSql = lcSql & " and tblcldpupdated.cnewrec in ('Y', 'M')"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype = 2"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber = " & frmClmastModification.CurrentCommonClientNumber
            lcSql = lcSql & " and tblclupdaterequest.ntrannumber = " & frmClmastModification.CurrentTransNumber

        End If

        Dim dtDpdata As DataTable
        dtDpdata = New DataTable
        dtDpdata = GetDataTable(lcSql)
        ' Same bind-then-check pattern as the bank grid: the table is bound unconditionally and
        ' the tab is shown only when rows exist.
        grconDPdetails.DataSource = dtDpdata
        If Not dtDpdata Is Nothing Then
            If dtDpdata.Rows.Count > 0 Then
                grconDPdetails.DataSource = dtDpdata
                tbpagDPdetails.PageVisible = True

            End If
        End If


        If gCompanyinfo(16) = "0022" Then
            lcSql = ""
            lcSql = lcSql & " select cexchange as ""Exchange"",csegmentactivated as ""Segment"",cflag as ""Flag"",codindietflag as ""ODIN Diet Flag"" "
            lcSql = lcSql & " from tblclupdaterequest,tblclsegmentupdated"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = tblclsegmentupdated.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber = tblclsegmentupdated.ncommonclientnumber"
            ' Segment rows have no new-record filter; the MINUS below does the narrowing instead.
            lcSql = lcSql & " and tblclupdaterequest.nreqtype = 8"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber
            lcSql = lcSql & " and tblclupdaterequest.ntrannumber = " & FrmDalvezoPCR.CurrentTransNumber
            ' MINUS keeps only requested segment rows that do not already exist for the client. If
            ' the request holds (NSE, CASH) and (BSE, FO) and the client already has (NSE, CASH)
            ' with equal flags, only (BSE, FO) is shown. MINUS also drops duplicate rows.
            lcSql = lcSql & " minus"
            ' Rows are compared column by column in order, so this list must match the first
            ' select's four columns in the same order. The displayed column names come from the
            ' first select's aliases.
            lcSql = lcSql & " select cexchange,csegmentactivated,cflag,codindietflag from tblldclsegment"
            lcSql = lcSql & " where tblldclsegment.ncommonclientnumber = " & FrmDalvezoPCR.CurrentCommonClientNumber
        Else
            Me.Text = " Stock Holding Changes Details "
            Me.BringToFront()
            lcSql = ""
            lcSql = lcSql & " select cexchange as ""Exchange"",csegmentactivated as ""Segment"",cflag as ""Flag"",codindietflag as ""ODIN Diet Flag"" "
            lcSql = lcSql & " from tblclupdaterequest,tblclsegmentupdated"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = tblclsegmentupdated.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber = tblclsegmentupdated.ncommonclientnumber"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype = 8"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber = " & frmClmastModification.CurrentCommonClientNumber
            lcSql = lcSql & " and tblclupdaterequest.ntrannumber = " & frmClmastModification.CurrentTransNumber
            lcSql = lcSql & " minus"
            lcSql = lcSql & " select cexchange,csegmentactivated,cflag,codindietflag from tblldclsegment"
            lcSql = lcSql & " where tblldclsegment.ncommonclientnumber = " & frmClmastModification.CurrentCommonClientNumber
        End If
        Dim dtsegmentdata As DataTable
        dtsegmentdata = New DataTable
        dtsegmentdata = GetDataTable(lcSql)
        ' As with the other grids, binding happens before the check; the Segment tab appears only
        ' when the MINUS leaves at least one row.
        grconSegment.DataSource = dtsegmentdata
        If Not dtsegmentdata Is Nothing Then
            If dtsegmentdata.Rows.Count > 0 Then
                grconSegment.DataSource = dtsegmentdata
                tbpagSegment.PageVisible = True

            End If
        End If

    End Sub

    Private Sub grconpcrchangesdt_Click(sender As Object, e As EventArgs) Handles grconpcrchangesdt.Click

    End Sub
End Class
