' Loads the grid of export rows for the chosen year-month and service state. ShowDetails builds
' one SQL string as a UNION of two matching selects: the first reads the archived link and
' accounting tables, the second reads their live counterparts. Both are filtered by batch period
' and state. It reads leYearmonth, leServiceState and the leading digits of frmMDIMain.lblUser,
' runs the query through DBConnections.GetDataTable, and binds the result to GrConJVFileimp. It
' then hides fixed column positions in GrVwJVFileimp and puts CheckRepository on the Select
' column. Option Compare Text makes string comparisons in this class part case-insensitive.
Option Compare Text

Imports System.Drawing.Design
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid.Rows
Imports System.Windows.Forms
Imports CCMService.Common

Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub ShowDetails()
        ' Nothing happens without a year-month. This check comes before the wait form is shown, so
        ' returning here leaves no wait form open.
        If leYearmonth.EditValue Is Nothing Then
            Return
        End If
        WaitForm.Instance("Loading Details, please wait...", Me) = True
        Dim sSQL As String = ""
        Dim sdInvoice As String = ""

        ' Builds the state filter shared by both UNION branches. No selection or a blank value
        ' gives stateid = ''. Otherwise single quotes are doubled, so a state O'X becomes 'O''X'
        ' inside the literal.
        If leServiceState.EditValue Is Nothing Then
            sdInvoice = " and gbl.stateid = ''"

        Else
            If leServiceState.EditValue.ToString.Trim = "" Then
                sdInvoice = " and gbl.stateid = ''"
            Else
                sdInvoice = " and gbl.stateid = '" & Replace(leServiceState.EditValue.ToString.Trim, "'", "''") & "'"
            End If

        End If

        '''''''''''''''''''''Start of SQL Query Columns'''''''''''''''''''''

        sSQL = sSQL & " select to_number(gbl.GlobalLinkid)  as Invoicenumber  "
        sSQL = sSQL & ", max(gbl.Claimnumber) as Claimnumber "
        sSQL = sSQL & ", '' as Vendorid "
        ' Takes the earliest vendor invoice date the ccm.fsadface function returns for the rows of
        ' each group.
        sSQL = sSQL & ", min(ccm.fsadface.get_vendor_invoice_date(fsdit.cclasscodes3,
                                                     fsdit.cdesc6,
                                                     gbl.ApproveDate,
                                                     gbl.vendorinvoicedate) )as LDC_InvoiceDate "
        ' In this archived branch, Total comes from get_fsacc_amount called with the group's
        ' largest GlobalLinkid and fsacnum. The live branch sums fsdit.namt instead.
        sSQL = sSQL & ", ccm.fsadface.get_fsacc_amount(max(gbl.GlobalLinkid),max(gbl.fsacnum)) as Total  "
        sSQL = sSQL & ", gbl.babynumber as Rev_Reclass "
        sSQL = sSQL & ", gbl.ACN_Code as ACNCODE "
        sSQL = sSQL & ", gbl.ACN_Name as ACNDESC "
        sSQL = sSQL & ", fsdit.cclasscodes2 as Program_Code "
        sSQL = sSQL & ", 'LOB' as LOB  "
        sSQL = sSQL & ", fsdit.cclasscodes3 as AFE "
        sSQL = sSQL & ", fsdit.cdesc6 as ChartFields  "
        ' The code '00000' in cclasscodes3 blanks the job code. Any other code copies cdesc6
        ' through.
        sSQL = sSQL & ", case when fsdit.cclasscodes3='00000' then '' else fsdit.cdesc6 end as JobCode    "
        sSQL = sSQL & ", gbl.FSAService as Service_Code"
        sSQL = sSQL & ", gbl.FSService  as Service_Description "
        sSQL = sSQL & ", sum(fsdit.namt) as Service_Amount "
        sSQL = sSQL & ", '' STATUS "
        sSQL = sSQL & ", '' BillVendorDate "
        ' A work state of 'MO' is reported as 'MS'. Every other state passes through unchanged.
        sSQL = sSQL & ", case when max(gbl.workstate)='MO' then 'MS' else max(gbl.workstate) end as StateCode "
        sSQL = sSQL & ", '' as PrimaryVendor "
        sSQL = sSQL & ", '' as GRN "
        sSQL = sSQL & ", '' as GRNLine "
        sSQL = sSQL & ", '' as POLine "
        sSQL = sSQL & ", '' as Closed_PO "
        sSQL = sSQL & ", '' as End_Date "
        sSQL = sSQL & ", '' as Program_Year "
        sSQL = sSQL & ", '' as Program_BNK "
        sSQL = sSQL & ", '' as Use_property "
        sSQL = sSQL & ", '' as Acquisition "
        sSQL = sSQL & ", '' as Commitment "


        Dim City As String
        If Microsoft.VisualBasic.Left(frmMDIMain.lblUser.Text.Trim, 4) Is Nothing Then
            City = ""
        Else
            ' City is the Val of the first four characters of the user label. A label starting
            ' "2023 ..." gives "2023", so City becomes '2023Is' and Dept becomes '2023Gsc'. A
            ' label with no leading digits gives "0".
            City = Val(Microsoft.VisualBasic.Left(frmMDIMain.lblUser.Text.Trim, 4))
        End If

        sSQL = sSQL & ", '" & City & "Is' as City "
        sSQL = sSQL & ", '" & City & "Gsc' as Dept "
        sSQL = sSQL & ", '' as CCM_Activity_Type "
        sSQL = sSQL & ", '' as Phase "

        ' Maps the department range to a code. For example, 700 gives '008' and 800 gives '009'.
        ' The where clause only admits 631 to 937, so 891 to 937 gives '010'.
        sSQL = sSQL & ", ( case when (max(gbl.DepartmentId) between 631 and 780) then '008' else "

        sSQL = sSQL & "(case when (max(gbl.DepartmentId) between 781 and 890) then '009' else '010' end ) end ) as State_Code "

        sSQL = sSQL & ", '' as Org_Code "
        sSQL = sSQL & ", '' as Task_Code "

        '''''''''''''''''''''End of SQL Query Columns'''''''''''''''''''''

        '''''''''''''''''''''Start of SQL Query From Table and View'''''''''''''''''''''
        sSQL = sSQL & " from ccm.Global_Links_archived gbl"
        sSQL = sSQL & " inner join ccm.fsaccountdetail_archived fsacc "
        sSQL = sSQL & " on gbl.GlobalLinkId=fsacc.globallinkid "

        sSQL = sSQL & " left join ccm.fsaccounting_document_archived fsad "
        sSQL = sSQL & " on to_char(fsad.orderid)=gbl.ARMSOrderNumber "

        sSQL = sSQL & " inner join ccm.fsaccounting fsa "
        ' The accounting rows must match on link, account number and line number. This keeps fsacc
        ' and fsa rows paired line by line.
        sSQL = sSQL & " on gbl.GlobalLinkId=fsa.globallinkid and fsacc.fsacnum=fsa.fsacnum and fsacc.fsalinenum=fsa.fsalinenum"
        sSQL = sSQL & " inner join ccm.fsa_detail_invoice_tie_archived fsdit "
        sSQL = sSQL & " on gbl.servicefsainvreceivedid=fsdit.matchingkey "
        sSQL = sSQL & " left join ccm.cfInvoice inv"
        sSQL = sSQL & " on gbl.GlobalLinkId=inv.GlobalLinkId "

        sSQL = sSQL & " where gbl.DepartmentID between 631 and 937 and gbl.deleted<>'Y' "
        sSQL = sSQL & " and fsacc.deleted<>'Y' and fsa.deleted<>'Y' "
        sSQL = sSQL & " and fsa.e1billingflag is null "
        ' The batch month is the four leading digits of the user label followed by the last two
        ' characters of leYearmonth. Label "2023..." with year-month "202305" gives '202305'. The
        ' batch number filter below uses the same six characters as a prefix.
        sSQL = sSQL & " and to_char(fsa.e1batchdate,'YYYYMM')= '" & Val(Microsoft.VisualBasic.Left(frmMDIMain.lblUser.Text.Trim, 4)) & Replace(Microsoft.VisualBasic.Right(leYearmonth.EditValue.ToString.Trim, 2), "'", "''") & "' "

        sSQL = sSQL & " and fsa.e1batchnum like '" & Val(Microsoft.VisualBasic.Left(frmMDIMain.lblUser.Text.Trim, 4)) & Replace(Microsoft.VisualBasic.Right(leYearmonth.EditValue.ToString.Trim, 2), "'", "''") & "%' "

        sSQL = sSQL & sdInvoice

        ' Every non-aggregated column of the select must appear here. A column added to the select
        ' list needs a matching entry in both branches' group by.
        sSQL = sSQL & " group by  to_number(gbl.GlobalLinkid), gbl.babynumber,gbl.Claimnumber,gbl.ARMSOrderNumber, gbl.DepartmentID, gbl.OriginalGlobaLID,gbl.ACN_Code,gbl.ACN_Name,gbl.departmentid,fsdit.cclasscodes2,fsdit.cclasscodes3,fsdit.cdesc6,gbl.FSAService,gbl.FSService, gbl.vendorinvoicedate "


        ' Both selects must keep the same column count and order. UNION also drops rows that come
        ' out identical from the archived and live branches.
        sSQL = sSQL & " union  "

        sSQL = sSQL & " select to_number(gbl.GlobalLinkid)  as Invoicenumber  "
        sSQL = sSQL & ", max(gbl.Claimnumber) as Claimnumber "
        sSQL = sSQL & ", '' as Vendorid  "

        sSQL = sSQL & ", min(ccm.fsadface.get_vendor_invoice_date(fsdit.cclasscodes3,
                                                     fsdit.cdesc6,
                                                     gbl.ApproveDate,
                                                     gbl.vendorinvoicedate) )as LDC_InvoiceDate "

        ' In the live branch, Total is the same sum as Service_Amount.
        sSQL = sSQL & ", sum(fsdit.namt) as Total  "
        sSQL = sSQL & ", gbl.babynumber as Rev_Reclass "
        sSQL = sSQL & ", gbl.ACN_Code as ACNCODE "
        sSQL = sSQL & ", gbl.ACN_Name as ACNDESC "
        sSQL = sSQL & ", fsdit.cclasscodes2 as Program_Code "
        sSQL = sSQL & ", 'LOB' as LOB  "
        sSQL = sSQL & ", fsdit.cclasscodes3 as AFE "
        sSQL = sSQL & ", fsdit.cdesc6 as ChartFields  "

        sSQL = sSQL & ", case when fsdit.cclasscodes3='00000' then '' else fsdit.cdesc6 end as JobCode    "
        sSQL = sSQL & ", gbl.FSAService as Service_Code"
        sSQL = sSQL & ", gbl.FSService  as Service_Description "

        sSQL = sSQL & ", sum(fsdit.namt) as Service_Amount "
        sSQL = sSQL & ", '' STATUS "
        sSQL = sSQL & ", '' BillVendorDate "
        sSQL = sSQL & ", case when max(gbl.workstate)='MO' then 'MS' else max(gbl.workstate) end as StateCode "
        sSQL = sSQL & ", '' as PrimaryVendor "
        sSQL = sSQL & ", '' as GRN "
        sSQL = sSQL & ", '' as GRNLine "
        sSQL = sSQL & ", '' as POLine "
        sSQL = sSQL & ", '' as Closed_PO "
        sSQL = sSQL & ", '' as End_Date "
        sSQL = sSQL & ", '' as Program_Year "
        sSQL = sSQL & ", '' as Program_BNK "
        sSQL = sSQL & ", '' as Use_property "
        sSQL = sSQL & ", '' as Acquisition "
        sSQL = sSQL & ", '' as Commitment "

        sSQL = sSQL & ", '" & City & "Is' as City "
        sSQL = sSQL & ", '" & City & "Gsc' as Dept "
        sSQL = sSQL & ", '' as CCM_Activity_Type "
        sSQL = sSQL & ", '' as Phase "
        sSQL = sSQL & ", ( case when (max(gbl.DepartmentId) between 631 and 780) then '008' else "
        sSQL = sSQL & "(case when (max(gbl.DepartmentId) between 781 and 890) then '009' else '010' end ) end ) as State_Code "

        sSQL = sSQL & ", '' as Org_Code "
        sSQL = sSQL & ", '' as Task_Code "
        ' From here the joins and filters repeat the archived branch but read the live tables.
        ' Both branches share the fsa and cfInvoice tables as written.
        sSQL = sSQL & " from ccm.Global_Links gbl"
        sSQL = sSQL & " inner join ccm.fsaccountdetail fsacc "
        sSQL = sSQL & " on gbl.GlobalLinkId=fsacc.globallinkid "

        sSQL = sSQL & " left join ccm.fsaccounting_document fsad "
        sSQL = sSQL & " on to_char(fsad.orderid)=gbl.ARMSOrderNumber "


        sSQL = sSQL & " inner join ccm.fsaccounting fsa "
        sSQL = sSQL & " on gbl.GlobalLinkId=fsa.globallinkid and fsacc.fsacnum=fsa.fsacnum and fsacc.fsalinenum=fsa.fsalinenum  "
        sSQL = sSQL & " inner join ccm.fsa_detail_invoice_tie fsdit "
        sSQL = sSQL & " on gbl.servicefsainvreceivedid=fsdit.matchingkey  "
        sSQL = sSQL & " left join ccm.cfInvoice inv"
        sSQL = sSQL & " on gbl.GlobalLinkId=inv.GlobalLinkId "

        ' The period, batch and state filters below match the archived branch exactly. A change to
        ' one branch must be mirrored in the other.
        sSQL = sSQL & " where gbl.DepartmentID between 631 and 937  And gbl.deleted<>'Y' "
        sSQL = sSQL & " and fsacc.deleted<>'Y' and fsa.deleted<>'Y' "


        sSQL = sSQL & " and fsa.e1billingflag is null "

        sSQL = sSQL & " and to_char(fsa.e1batchdate,'YYYYMM')= '" & Val(Microsoft.VisualBasic.Left(frmMDIMain.lblUser.Text.Trim, 4)) & Replace(Microsoft.VisualBasic.Right(leYearmonth.EditValue.ToString.Trim, 2), "'", "''") & "' "

        sSQL = sSQL & " and fsa.e1batchnum like '" & Val(Microsoft.VisualBasic.Left(frmMDIMain.lblUser.Text.Trim, 4)) & Replace(Microsoft.VisualBasic.Right(leYearmonth.EditValue.ToString.Trim, 2), "'", "''") & "%' "

        sSQL = sSQL & sdInvoice

        sSQL = sSQL & " group by  to_number(gbl.GlobalLinkid), gbl.babynumber,gbl.Claimnumber,gbl.ARMSOrderNumber, gbl.DepartmentID, gbl.OriginalGlobaLID,gbl.ACN_Code,gbl.ACN_Name,gbl.departmentid,fsdit.cclasscodes2,fsdit.cclasscodes3,fsdit.cdesc6,gbl.FSAService,gbl.FSService,gbl.vendorinvoicedate "

        '''''''''''''''''''''End of SQL Query From Table and View'''''''''''''''''''''
        Dim dtInvoices As DataTable
        Dim Datahidden As String

        ' Option Compare Text makes this comparison case-insensitive, so "YES" also turns this
        ' path on. When on, the query is logged, extended with a random comparison, passed through
        ' CommonCryptoEngine.EncryptSql and logged again before execution.
        If Decryptdsql = "yes" Then
            Datahidden = Rnd()
            sSQL = sSQL & " and 1=" & Datahidden
            Logger.WriteLog(LogCategory.DebugLog, "SQL Executed " & sSQL)
            sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.DebugLog, "Encrypted SQL " & sSQL)
        End If

        dtInvoices = DBConnections.GetDataTable(sSQL)

        ' An empty result only shows a message. The grid is still cleared below, so results from
        ' an earlier month do not linger.
        If dtInvoices.Rows.Count = 0 Then
            Dim genericmsg As Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Invoices found!", " " & Text, MessageBoxButtons.OK)

        End If

        ' The grid is unbound and its columns are removed on every call. Columns are then rebuilt
        ' from the new table's schema, and the grid stays read-only unless rows arrive.
        GrConJVFileimp.DataSource = Nothing
        GrVwJVFileimp.Columns.Clear()
        GrVwJVFileimp.OptionsBehavior.Editable = False
        If dtInvoices.Rows.Count > 0 Then
            GrConJVFileimp.DataSource = dtInvoices.DefaultView
            GrVwJVFileimp.OptionsBehavior.Editable = True


            ' The hidden positions below follow the query's column order: 0 is Invoicenumber, 2 to
            ' 8 run from Vendorid to Program_Code, 12 to 13 are JobCode and Service_Code, and 25
            ' to 28 run from Program_Year to Acquisition. This holds as long as
            ' RepositoryGridColumns adds nothing ahead of them. Reordering the select list shifts
            ' what each index hides.
            RepositoryGridColumns()
            GrVwJVFileimp.Columns(0).Visible = False
            GrVwJVFileimp.Columns(2).Visible = False
            GrVwJVFileimp.Columns(3).Visible = False
            GrVwJVFileimp.Columns(4).Visible = False
            GrVwJVFileimp.Columns(5).Visible = False
            GrVwJVFileimp.Columns(6).Visible = False
            GrVwJVFileimp.Columns(7).Visible = False
            GrVwJVFileimp.Columns(8).Visible = False

            GrVwJVFileimp.Columns(12).Visible = False
            GrVwJVFileimp.Columns(13).Visible = False

            GrVwJVFileimp.Columns(25).Visible = False
            GrVwJVFileimp.Columns(26).Visible = False

            GrVwJVFileimp.Columns(27).Visible = False
            GrVwJVFileimp.Columns(28).Visible = False

            GrVwJVFileimp.BestFitColumns()
            ' The Select column is looked up by name, so it must exist by this point.
            GrVwJVFileimp.Columns("Select").ColumnEdit = CheckRepository

        End If

        ' Closes the wait form opened at the start. This runs for both empty and filled results.
        WaitForm.Instance("Loading Details, please wait...", Nothing) = False

        Return

    End Sub

End Class
